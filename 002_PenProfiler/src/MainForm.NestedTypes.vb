' Holds the form's private nested types (a snapshot of a Clo configuration with its panel mode, a
' config-name holder with one-step undo and a 12-character write name, and enums for back-button
' targets, phases, archive saving and windows), plus handlers that fill the parameter panel and
' position labels. LoadCloConfiguration reads the form's cloConfig, InputParam and updateManager,
' writes each shown value into cloParamsTable and may replace the form-level productLines
' dictionary. An InvalidIdException raised while filling is caught and shown to the user, and the
' unmatched-database flag and cursor are then set in either case. The label handler recenters
' Label1 or Label6 whenever its text changes and moves the matching help label beside it.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Security.Permissions
Imports CForms
Imports ralroTix

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Objects & Variables Definition"

#End Region

#Region "Enums & Structures"
    ''' <summary>
    ''' Marked Serializable so a snapshot can go through .NET serialization; the types of both
    ''' fields must be serializable as well, or serialization fails at runtime.
    ''' </summary>
    <Serializable()>
    Private Class CloSaveData
        Private _cloConfig As CloConfiguration
        Private _cloPanelMode As CloParametersPanelMode

        ''' <summary>
        ''' Stores what DeepClone returns instead of the caller's reference. CType raises
        ''' InvalidCastException if DeepClone returns any other type.
        ''' </summary>
        Public Sub New(ByVal cloPanelMode As CloParametersPanelMode, ByVal cloConfig As CloConfiguration)
            Me._cloConfig = CType(cloConfig.DeepClone(), CloConfiguration)
            Me._cloPanelMode = cloPanelMode
        End Sub

        ''' <summary>
        ''' Returns the stored object itself, so changes made through it alter the snapshot.
        ''' </summary>
        Public ReadOnly Property CloConfig() As CloConfiguration
            Get
                Return _cloConfig
            End Get
        End Property

        Public ReadOnly Property CloPanelMode() As CloParametersPanelMode
            Get
                Return _cloPanelMode
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Being a Structure, each copy carries its own three names; changing a copy, such as one
    ''' returned by a property, leaves the original untouched.
    ''' </summary>
    Private Structure ConfigName_dt
        Private _newConfigName As String
        Private _bckConfigName As String
        Private _configNameToWrite As String

        ''' <summary>
        ''' A new or Reset value counts as invalid, because VB string comparison treats Nothing as
        ''' equal to "".
        ''' </summary>
        Public ReadOnly Property IsValid() As Boolean
            Get
                Return _newConfigName <> ""
            End Get
        End Property

        Public Sub Reset()
            _newConfigName = ""
            _bckConfigName = ""
            _configNameToWrite = ""
        End Sub
        Public Property ConfigNameToWrite() As String
            Get
                Return _configNameToWrite
            End Get
            Set(ByVal value As String)
                ' Longer names are cut to their first 12 characters, e.g. the 14-character
                ' "STREETLIGHT-A1" is stored as "STREETLIGHT-". Assigning Nothing raises
                ' NullReferenceException because Length is read first.
                If (value.Length > 12) Then
                    value = value.Substring(0, 12)
                End If
                _configNameToWrite = value
            End Set
        End Property

        Public Property ConfigName() As String
            Get
                Return _newConfigName
            End Get
            Set(ByVal value As String)
                ' Each assignment first moves the current name into the backup, giving one step of
                ' undo: setting "A" then "B" leaves "B" current and "A" as backup.
                _bckConfigName = _newConfigName
                _newConfigName = value
            End Set
        End Property

        ''' <summary>
        ''' Restores only the single previous name and leaves the backup as it is, so after setting
        ''' "A" then "B", repeated calls keep returning "A".
        ''' </summary>
        Public Function RestoreBckConfig() As String
            _newConfigName = _bckConfigName
            Return _newConfigName
        End Function
    End Structure

    Private Enum BackButtonModeEnum
        None
        BackToLanguageMenu
        BackToSelectionModeMenu
        BackToCloInputParamsMenu
        BackToCloNewConfigMenu
        BackToStandardProfileTab
        BackToConfigManagerMenu
        BackToCloMenuTab
    End Enum

    Private Enum EnumPhase
        PHASE_NONE
        PHASE_LANGUAGE_CHOICE
        PHASE_REPEAT
        PHASE_READ_FILE
        PHASE_SAVE_FILE
        PHASE_SHOW_SELECTION_FORM
        PHASE_SHOW_CLO_MENU
        PHASE_SHOW_PRODUCT_CODE_SELECTION_MENU
        PHASE_SHOW_CLO_PRODUCT_CODE_INPUT_PARAMS
        PHASE_SHOW_MANAGEMENT
        PHASE_IMPORT_CONFIGURATION
        PHASE_SHOW_CLO_INPUT_PARAMS
        PHASE_SHOW_CLO_INPUT_PARAMS_READ_MODE
        PHASE_SHOW_CLO_RESULTS
        PHASE_SHOW_CLO_DIMMERATION
        PHASE_WRITE_DEFAULT
        PHASE_WRITE_CLO_ECO
        PHASE_WRITE_CPI_ECO
        PHASE_WRITE_CLO_EFF
        PHASE_WRITE_CPI_EFF
        PHASE_ERASE_CLO
        PHASE_CONNECT_TO_SERVER
    End Enum

    Private Enum SaveProfileOnArchiveMode
        NONE
        SAVE
        SAVE_AUTOMATIC
    End Enum

    ''' <summary>
    ''' Each Description text equals its member name, so reading the attribute yields the same
    ''' string as ToString.
    ''' </summary>
    Private Enum WindowEnum
        <Description("None")> None
        <Description("ModeSelectionWindow")> ModeSelectionWindow
        <Description("CloMenuWindow")> CloMenuWindow
        <Description("CloParamsWindow")> CloParamsWindow
        <Description("CloProfileWindow")> CloProfileWindow
        <Description("CloResultWindow")> CloResultWindow
        <Description("StandardProfileWindow")> StandardProfileWindow
        <Description("LanguageWindow")> LanguageWindow
        <Description("ProductCodeSelectionWindow")> ProductCodeSelectionWindow
        <Description("ImportConfigurationWindow")> ImportConfigurationWindow
    End Enum
#End Region

#Region "delegates and Callbacks Definitions"
    Private Delegate Sub ManageUpdateDoneCallback()
#End Region

#Region "Participation to the raised events"
    ''' <summary>
    ''' Fills cloParamsTable from cloConfig. For product lines, optic and color temperature it
    ''' prefers values already in InputParam, then falls back to updateManager's web lists or
    ''' cloConfig's own IDs when those are empty.
    ''' </summary>
    Private Sub LoadCloConfiguration()
        Dim dbUnmatched_OnLoad As Boolean = False
        Try
            ' Mode is assigned before filling and again at the end, so the panel finishes in
            ' cloPanelMode whatever the setters in between do to it.
            cloParamsTable.Mode = cloPanelMode
            cloParamsTable.familyComboBox.Enabled = True
            cloParamsTable.ProjectName = cloConfig.ProjectName
            ' The Evvanix code is used only when the Evvanix flag is set and that code is
            ' non-empty. Otherwise the standard code is used, or "" when there is none.
            If Not String.IsNullOrEmpty(cloConfig.ProductCode) Then
                Dim stdPc As String = cloConfig.ProductCode
                If (cloConfig.Evvanix AndAlso Not String.IsNullOrEmpty(cloConfig.EvvanixProductCode)) Then
                    Dim EvvanixPC As String = cloConfig.EvvanixProductCode
                    cloParamsTable.ProductCode = If(Not String.IsNullOrEmpty(EvvanixPC), EvvanixPC, stdPc)
                Else
                    cloParamsTable.ProductCode = stdPc
                End If
            Else
                cloParamsTable.ProductCode = ""
            End If

            ' Lines already in InputParam are shown as they are. Only when they are absent is the
            ' list built from web data and the form's productLines dictionary replaced.
            If Not (InputParam.Lines Is Nothing) Then
                cloParamsTable.SetProductLines(InputParam.Lines)
            Else
                InputParam.ProductLines = updateManager.WebListLines
                ' With web lines available, the combo is filled, the configured line shown and
                ' InputParam.ProductLines narrowed to the selection. productLines then gets one
                ' entry mapping the configured ID to the first selected name.
                If InputParam.ProductLines.Length > 0 Then
                    cloParamsTable.SetProductLines(InputParam.ProductLines)
                    cloParamsTable.ShowProductLine(cloConfig.ProductLineID)
                    InputParam.ProductLines = cloParamsTable.SelectedProductLine(cloConfig.ProductLineID)
                    Dim cdic As New CDictionary(Of UInt16, String)
                    cdic.Add(cloConfig.ProductLineID, InputParam.ProductLines(0))
                    productLines = cdic
                Else
                    ' With no web lines, the line is set from its ID alone and the dictionary's
                    ' name is the ID's text, e.g. ID 7 maps to "7".
                    cloParamsTable.SetProductLineUSB(cloConfig.ProductLineID)
                    InputParam.ProductLines = cloParamsTable.SelectedProductLine(cloConfig.ProductLineID)

                    Dim cdic As New CDictionary(Of UInt16, String)
                    cdic.Add(cloConfig.ProductLineID, cloConfig.ProductLineID.ToString)
                    productLines = cdic
                End If
            End If
            ' Precedence: a non-empty optic description, then an optic ID held in InputParam, then
            ' cloConfig.OpticID.
            If Not InputParam.OpticDesc Is Nothing And Not InputParam.OpticDesc = "" Then
                cloParamsTable.OpticText = InputParam.OpticDesc
            ElseIf Not InputParam.OpticID Is Nothing Then
                Dim cdic = updateManager.WebOptics
                ' An empty web optics list gets one fallback entry mapping the configured ID to
                ' its own text, so the description lookup below has an entry to find.
                If (cdic.Count <= 0) Then cdic.Add(cloConfig.OpticID, cloConfig.OpticID.ToString)
                cloParamsTable.SetOptics(cdic, cdic)
                ' CByte accepts ID text for a whole number from 0 to 255; "300" raises
                ' OverflowException, which propagates to the caller because only
                ' InvalidIdException is handled below.
                cloParamsTable.OpticText = cloParamsTable.OpticDescription(CByte(InputParam.OpticID))
            Else
                Dim cdic = updateManager.WebOptics
                If (cdic.Count <= 0) Then cdic.Add(cloConfig.OpticID, cloConfig.OpticID.ToString)
                cloParamsTable.SetOptics(cdic, cdic)
                cloParamsTable.OpticText = cloParamsTable.OpticDescription(cloConfig.OpticID)
            End If
            ' A description wins, then a positive InputParam.TColor as text (4000 becomes "4000");
            ' zero or less falls back to cloConfig.TColor.
            If Not InputParam.TColorDesc Is Nothing And Not InputParam.TColorDesc = "" Then
                cloParamsTable.ColorTemperatures = InputParam.TColorDesc
            ElseIf InputParam.TColor > 0 Then
                cloParamsTable.ColorTemperatures = CStr(InputParam.TColor)
            Else
                cloParamsTable.ColorTemperatures = CStr(cloConfig.TColor)
            End If
            cloParamsTable.SelectedFlux = cloConfig.Flux
            cloParamsTable.SelectedTamb = cloConfig.TAmb
            cloParamsTable.SelectedHDay = cloConfig.HDay
            cloParamsTable.SelectedYearMax = cloConfig.YearMax
            cloParamsTable.SelectedLmf = CSng(cloConfig.LMF)
            cloParamsTable.Dimmeration = cloConfig.Dimmeration
            cloParamsTable.Enec = cloConfig.Enec
            cloParamsTable.Economic = cloConfig.Economic

            ' Runs after all values are filled, so this method never leaves the panel's KCO2 at
            ' zero.
            If cloParamsTable.KCO2 = 0 Then
                cloParamsTable.KCO2 = 0.53F
            End If
            cloParamsTable.Mode = cloPanelMode
        Catch ex As InvalidIdException
            Using dlg As New QuanorexMessageBox
                dlg.Mode = QuanorexDialogMode.SimpleDialog
                dlg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                dlg.Msg = LanguageStrings.StrDbIdError(LanguageStrings.CurrentLanguage)
                dlg.MyShowDialog(Me)
                cloParamsTable.ProductCode = ""
                cloParamsTable.ProductLineComboBoxEnabled = False
                If (dbUnmatched_OnLoad) Then
                    dbUnmatched_OnLoad = False
                    unmatchedDb = True
                End If
            End Using
        End Try
        ' Reached after normal completion and after a handled InvalidIdException alike.
        SetDbUnmatchedFlag(dbUnmatched_OnLoad)
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub logoPanel_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Any failure to start the default handler is swallowed, so the double-click then does
            ' nothing.
            System.Diagnostics.Process.Start("http://www.lightmaker.example")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Handles both Label1 and Label6, so the Else branch below means Label6 and moves
    ''' dimHelpLabel2.
    ''' </summary>
    Private Sub Label1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.TextChanged, Label6.TextChanged
        Dim l As Label = CType(sender, Label)
        Dim stringWidth As Integer = TextRenderer.MeasureText(l.Text, l.Font).Width

        ' Centers the text in the parent: a parent 300 px wide and text 120 px wide give X = 90.
        ' The help label then sits at 90 + 120 − 5 = 205, over the text's last 5 px and one pixel
        ' lower.
        l.Location = New Point(CInt((l.Parent.Width - stringWidth) / 2), l.Location.Y)

        If l.Equals(Label1) Then
            dimHelpLabel1.Location = New Point(l.Location.X + stringWidth - 5, l.Location.Y + 1)

        Else
            dimHelpLabel2.Location = New Point(l.Location.X + stringWidth - 5, l.Location.Y + 1)

        End If

    End Sub
#End Region

    ''' <summary>
    ''' Same pattern as the logo handler: failures to launch are ignored.
    ''' </summary>
    Private Sub Lver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lver.Click
        Try
            System.Diagnostics.Process.Start("http://optimizer.lightmaker.example/")
        Catch
        End Try
    End Sub

End Class
