' Declares two tab pages and four buttons as WithEvents fields of the form, so that any method of
' the class can attach to their events through a Handles clause.
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
	
  Private WithEvents cloMenuTabPage As System.Windows.Forms.TabPage
  Private WithEvents cloMenuNewButton As System.Windows.Forms.Button
  Private WithEvents cloMenuPCButton As System.Windows.Forms.Button
  Private WithEvents selectModeTabPage As System.Windows.Forms.TabPage
  Private WithEvents standardModeButton As System.Windows.Forms.Button
  Private WithEvents cloModeButton As System.Windows.Forms.Button
#End Region

End Class
