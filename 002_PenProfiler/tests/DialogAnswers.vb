Imports System.Collections.Generic
Imports System.Linq
Imports PenProfiler

''' <summary>
''' Answers the program's modal dialogs as a user would while a job runs: the save dialog with the
''' given name and OK, the additional-info dialog with OK, a Yes/No question with Yes. Notes the
''' type of each dialog it answered.
''' </summary>
Friend Class DialogAnswers
    Implements IDisposable

    Public ReadOnly Answered As New List(Of String)
    Private ReadOnly name As String
    Private ReadOnly timer As New Timer With {.Interval = 50}

    Public Sub New(ByVal name As String)
        Me.name = name
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Visible Or Not f.Modal Then Continue For
            If TypeOf f Is FormSave Then
                DirectCast(f, FormSave).Text = name
                f.DialogResult = DialogResult.OK
            ElseIf TypeOf f Is FormAddInfo Then
                f.DialogResult = DialogResult.OK
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                f.DialogResult = DialogResult.Yes
            Else
                Continue For
            End If
            Answered.Add(f.GetType().Name)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub

End Class
