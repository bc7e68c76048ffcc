Option Explicit On

Partial Public Class QuanorexUpdateManager

    ''' <summary>
    ''' Manages the complete update of software: runs on updateThread (see ManageUpdateAsync)
    ''' </summary>
    ''' <param name="version">The Software's Version</param>
    ''' <remarks>In every case it ends by closing the MessageBox, whose FormClosed raises UpdateDone</remarks>
    Private Sub ManageUpdate(ByVal version As Object)
        Dim appVersion As Version = DirectCast(version, Version)

        ' The box's handle is made on the owner's thread, so that the thread safe helpers marshal there
        _owner.Invoke(New MethodInvoker(Sub() _quanorexMsgBox.Handle.ToInt32()))
        UpdateMsgBoxMode(_quanorexMsgBox, QuanorexDialogMode.SimpleDialogWithoutQuitButton)
        _quanorexMsgBox.Header = LanguageStrings.StrUpdatingSoftware(LanguageStrings.CurrentLanguage)
        _quanorexMsgBox.Msg = LanguageStrings.StrWaitingServerConnection(LanguageStrings.CurrentLanguage)
        showDialogThread.RunWorkerAsync()
        Do Until _quanorexMsgBox.Visible
            Delay(50)
        Loop

        Try
            If OnlineAppVersion > appVersion Then
                ' Offer the update: Update downloads, Cancel goes on
                swUpdateStatus = SoftwareUpdateStatus.None
                AddHandler _quanorexMsgBox.ButtonClicked, AddressOf UpdateMsgBox_ButtonClicked
                _quanorexMsgBox.Msg = LanguageStrings.StrUpdatingSoftwareMsg(LanguageStrings.CurrentLanguage)
                UpdateMsgBoxMode(_quanorexMsgBox, QuanorexDialogMode.Update)
                Do While VolatileRead(swUpdateStatus) = SoftwareUpdateStatus.None
                    Delay(100)
                Loop
                RemoveHandler _quanorexMsgBox.ButtonClicked, AddressOf UpdateMsgBox_ButtonClicked

                If swUpdateStatus = SoftwareUpdateStatus.Download Then
                    _quanorexMsgBox.Msg = LanguageStrings.StrDownloadSoftware(LanguageStrings.CurrentLanguage)
                    UpdateMsgBoxMode(_quanorexMsgBox, QuanorexDialogMode.Download)
                    swUpdateStatus = SoftwareUpdateStatus.Waiting
                    DownloadApp()
                    ' SoftwareDownloadCompleted sets Done when the download ends, is cancelled or fails
                    Do While VolatileRead(swUpdateStatus) = SoftwareUpdateStatus.Waiting
                        Delay(100)
                    Loop
                End If
            End If
        Catch noEx As NoConnectionException
        Catch quanorexEx As ServerQuanorexException
        Catch webEx As System.Net.WebException
        Catch soapEx As System.Web.Services.Protocols.SoapException
        Catch invEx As System.InvalidOperationException
        End Try

        If Not _done Then CloseMsgBox(_quanorexMsgBox)
    End Sub

End Class
