Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports PenProfiler
Imports PenProfiler.com.ralrotix.wsapvchk

''' <summary>
''' The web service's answers read through the program's own proxy class, from the stand-in hosted in
''' this process on a free port of 127.0.0.1 with its data file (stubs/WebService/WebServiceData.xml);
''' and the update check when no server answers.
''' </summary>
Public Class WebServiceTests
    Implements IDisposable

    ''' <summary>
    ''' xunit builds a new instance of this class for each test, so each test gets its own service
    ''' and proxy; the constructor starts them and Dispose stops them.
    ''' </summary>
    Private ReadOnly service As New StandIns.WebServiceStandIn
    Private ReadOnly proxy As New ralroTixCheckVersionApplication

    Public Sub New()
        ' The service is started with the data file from the test assembly's own folder and
        ' listens on the port picked here; the proxy is then pointed at that port.
        Dim port As Integer = FreePort()
        service.Start(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebServiceData.xml"))
        proxy.Url = "http://127.0.0.1:" & port & "/wsapvchk.asmx"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        proxy.Dispose()
        service.Stop()
    End Sub

    ''' <summary>
    ''' Port 0 lets the OS choose an unused port. The listener is stopped at once, so the port is
    ''' only known to be free at that moment.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = DirectCast(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    <Fact>
    Public Sub CheckUserVersionApplication_KnownApplication_AnswersVersionAndSetupLink()
        Dim r As CheckVersionResponse = proxy.CheckUserVersionApplication("StreetwareUSB.exe", "user", "ralroTix")

        Assert.Equal(0, r.ErrorCode)
        Assert.Equal(New Version(1, 0), New Version(CInt(r.MajorVersion), CInt(r.MinorVersion)))
        Assert.Equal(New Version(2, 3), New Version(r.DataVersion))
        Assert.Equal(proxy.Url.Substring(0, proxy.Url.LastIndexOf("/"c)) & "/setup/PenProfilerSetup.txt", r.LinkSetupEsterno)
    End Sub

    <Theory>
    <InlineData(2, "Street luminaire S", "Asymmetric road")>
    <InlineData(3, "Straßenleuchte S", "Asymmetrisch Straße")>
    Public Sub GetCLOLinesOptics_Language_ListsLinesAndOpticsInThatLanguage(ByVal language As Integer, ByVal line101 As String, ByVal optic1 As String)
        Dim r As CLOLinesOpticsResponse = proxy.GetCLOLinesOptics(language)

        Assert.Equal(0, r.ErrorCode)
        ' The ids and their order are the same in each language; only the descriptions change.
        Assert.Equal(New Integer() {101, 102, 210, 305}, Array.ConvertAll(r.Lines, Function(l) l.IdLinea))
        Assert.Equal(New Integer() {1, 2, 3, 7}, Array.ConvertAll(r.Optics, Function(o) o.IdOttica))
        Assert.Equal(line101, r.Lines(0).DescLinea)
        Assert.Equal(optic1, r.Optics(0).DescOttica)
    End Sub

    <Fact>
    Public Sub GetCLOEvvanixCode_UnknownCode_IsRefused()
        ' A known code is answered first, so the refusal below comes from the code and not from a
        ' service that does not answer.
        Assert.Equal("EVX-M102-3002", proxy.GetCLOEvvanixCode("M102-30-2").EvvanixCode)

        Dim r As CLOEvvanixCodeResponse = proxy.GetCLOEvvanixCode("X999-00-0")

        Assert.NotEqual(0, r.ErrorCode)
        Assert.False(String.IsNullOrEmpty(r.ErrorName))
        Assert.True(String.IsNullOrEmpty(r.EvvanixCode))
    End Sub

    <Fact>
    Public Sub ManageUpdateAsync_NoServer_RaisesUpdateDone()
        Const SETTING As String = "PenProfiler_com_ralrotix_wsapvchk_ralroTixCheckVersionApplication"
        Dim settings As Global.PenProfiler.My.MySettings = Global.PenProfiler.My.MySettings.Default
        ' The URL setting and CurrentLanguage are shared, static state. They are saved here and
        ' put back in Finally, so later tests see them unchanged even when an assert fails.
        Dim url As Object = settings(SETTING)
        Dim language As Integer = LanguageStrings.CurrentLanguage
        ' A port just released by FreePort, so the update check gets no answer.
        settings(SETTING) = "http://127.0.0.1:" & FreePort() & "/wsapvchk.asmx"
        Try
            Using owner As New Form
                owner.Show()
                ' French, so the header asserted below is the French text.
                LanguageStrings.CurrentLanguage = LanguageChoice.French
                Dim mgr As New QuanorexUpdateManager(owner, False)
                Dim box As QuanorexMessageBox = mgr.MsgBox
                Dim header As String = Nothing
                ' The header is read when the box is shown, because the box may already be closed
                ' when the waiting loop ends.
                AddHandler box.Shown, Sub(s, e) header = box.Header
                Dim raised As Boolean = False
                AddHandler mgr.UpdateDone, Sub(s, e) raised = True

                mgr.ManageUpdateAsync(New Version(1, 0, 0, 0))
                ' DoEvents runs the form's pending messages while the test waits. The 30-second
                ' bound ends the wait, and Assert.True then fails if the event was never raised.
                Dim until As DateTime = DateTime.Now.AddSeconds(30)
                Do While Not raised And DateTime.Now < until
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop

                Assert.True(raised)
                ' The box of the server check is headed "Software update"
                Assert.Equal("Mise à jour du logiciel", header)
                Assert.True(mgr.Done)
                Assert.False(mgr.Connected)
            End Using
        Finally
            settings(SETTING) = url
            LanguageStrings.CurrentLanguage = language
        End Try
    End Sub

End Class
