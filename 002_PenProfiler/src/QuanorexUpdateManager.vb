Option Explicit On

Imports System.Security.Principal
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Threading
Imports System.IO

''' <summary>
''' Exception raised when there is no Internet connectivity
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class NoConnectionException
    Inherits Exception

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal msg As String)
        MyBase.New(msg)
    End Sub
    Public Sub New(ByVal msg As String, ByVal innerEx As Exception)
        MyBase.New(msg, innerEx)
    End Sub
    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class


''' <summary>
''' Exception raised when there is an Quanorex server error
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class ServerQuanorexException
    Inherits Exception

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

''' <summary>
''' Manager for UpdateApplication sub-system
''' </summary>
''' <remarks></remarks>
Partial Public Class QuanorexUpdateManager
    Implements IDisposable


    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            _timer.Dispose()
            _quanorexWeb.Dispose()
            _quanorexMsgBox.Dispose()
            _webClient.Dispose()
        End If
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


#Region "Declarations"

    Private _webResponse As com.ralrotix.wsapvchk.CheckVersionResponse
    Private _quanorexWeb As com.ralrotix.wsapvchk.ralroTixCheckVersionApplication
    Private _webRespLineOpt As com.ralrotix.wsapvchk.CLOLinesOpticsResponse 'response to GetCLOLinesOptics request
    Private _webRespEvvanixCode As com.ralrotix.wsapvchk.CLOEvvanixCodeResponse 'response to GetEvvanixCode request
    Private _evvanix As Boolean

#End Region

    Private _owner As Form
    Private _connected As Boolean 'indicates whether connection with the server was already established
    Private WithEvents _quanorexMsgBox As QuanorexMessageBox  'messagebox for update management
    Private WithEvents _webClient As System.Net.WebClient
    Private appDataPath As String
    Private onlineDbSize As Long
    Private _dbName As String
    Private _vServerConnected As Boolean = False
    Private _vconnectionCancelled As Boolean = False
    Private _timer As System.Windows.Forms.Timer
    Private _done As Boolean = False
    Private proxyEnabled As Boolean ' True if use of proxy is enable
    Private ReadOnly appName As String 'name of the application to be checked with the server
    Private updateThread As New Thread(AddressOf ManageUpdate)
    Private WithEvents showDialogThread As New BackgroundWorker
    ' Local variables in ShowDialogThread
    Private swUpdateStatus As SoftwareUpdateStatus = SoftwareUpdateStatus.None


    Public Event AsyncSoftwareDownloadCompleted As EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
    Public Event MyDownloadProgressChanged As EventHandler(Of MyDownloadProgressChangedEventArgs)
    Public Event UpdateDone As EventHandler(Of EventArgs)

#Region "Properties"
    Public ReadOnly Property DbName() As String
        Get
            Return _dbName
        End Get
    End Property

    Public ReadOnly Property Done() As Boolean
        Get
            Return _done
        End Get
    End Property
    Public ReadOnly Property MsgBox() As QuanorexMessageBox
        Get
            Return _quanorexMsgBox
        End Get
    End Property
    Public ReadOnly Property Connected() As Boolean
        Get
            Return _connected
        End Get
    End Property

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Initializes a new instance of the UpdateManager class.
    ''' </summary>
    ''' <param name="owner">The form to be used as owner for the created dialogbox.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal owner As Form, ByVal evvanix As Boolean)
        _owner = owner
        _evvanix = evvanix

        Dim dataPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & Application.CompanyName & "\" & Application.ProductName
        appName = "StreetwareUSB.exe"
        _connected = False

        _timer = New System.Windows.Forms.Timer
        _timer.Interval = 10000
        _webClient = New System.Net.WebClient
        _quanorexMsgBox = New QuanorexMessageBox
        _quanorexMsgBox.Mode = QuanorexDialogMode.Update
        _quanorexMsgBox.Button1Text = "Update"
        _quanorexMsgBox.Button2Text = "Cancel"

        ' Creazione web service
        _quanorexWeb = New com.ralrotix.wsapvchk.ralroTixCheckVersionApplication
        ' The requests are synchronous, so the timer cannot tick while one waits: the proxy gives up after the same time
        _quanorexWeb.Timeout = _timer.Interval
        AddHandler _quanorexWeb.CheckVersionApplicationCompleted, AddressOf QuanorexWeb_CheckVersionApplicationCompletedHandler  'handle evento al ritorno richiesta CheckVersion
        AddHandler _quanorexWeb.GetCLOLinesOpticsCompleted, AddressOf QuanorexWeb_GetCLOLinesOpticsCompletedHandler    'handle evento al ritorno richiesta GetCLOLinesOptics
        AddHandler _quanorexWeb.GetCLOEvvanixCodeCompleted, AddressOf QuanorexWeb_GetCLOEvvanixCodeCompletedHandler   'handle evento al ritorno richiesta GetCLOEvvanixCode
        AddHandler _timer.Tick, AddressOf Timer_TickHandler
        AddHandler _quanorexMsgBox.FormClosed, AddressOf QuanorexMsgBox_Closed
    End Sub
#End Region

    Public Sub CancelDownload()
        _webClient.CancelAsync()

        Try ' Delete local version of software downloaded
            File.Delete(appDataPath)
        Catch ex As IOException
            MessageBox.Show(ex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub QuanorexMsgBox_Closed(ByVal sender As Object, ByVal e As EventArgs)
        _done = True
        RaiseEvent UpdateDone(Me, EventArgs.Empty)
    End Sub

#Region "Timer Handlers"
    ' Handle Tick Timer Event: cancel WebRequest in case of Server doesn't give back any response
    Private Sub Timer_TickHandler(ByVal sender As Object, ByVal e As EventArgs)
        _timer.Enabled = False
        _quanorexWeb.Abort()
    End Sub
#End Region

#Region "DownloadProgressChanged Handler"
    ''' <summary>
    ''' Event handler for the background thread of the MessageBox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ShowDialogThread_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles showDialogThread.DoWork
        ' The sole purpose of this thread is to display the DialogBox in order to not stuck on the System.Windows.Forms.dll dialog.showdialog
        MsgBox.MyShowDialog(_owner)
    End Sub

    ''' <summary>
    ''' Event handler for handling click on MessageBox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MessageBox_ButtonClick(sender As Object, e As ButtonClickedEventArgs) Handles _quanorexMsgBox.ButtonClicked
        If e.Index = 1 Then ' The Update button was clicked
        End If

        If e.Index = 2 Then ' The Cancel button was clicked
            _webClient.CancelAsync()
        End If
    End Sub

    ''' <summary>
    '''     Handles the WebClient's DownloadFileComplete event. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Shadows Sub DownloadFileCompleted_EventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) _
    Handles _webClient.DownloadFileCompleted
        RaiseEvent AsyncSoftwareDownloadCompleted(sender, e)
    End Sub

#End Region

    'sezione volatile: la variabile scritta da un thread è contemporaneamente visibile da tutti gli alti thread: utile per comminicazione tra i thread
    Private Shared Function VolatileRead(Of T)(ByRef Address As T) As T
        Dim value As T = Address
        Thread.MemoryBarrier()
        Return value
    End Function

    Private Shared Sub VolatileWrite(Of T)(ByRef Address As T, ByVal Value As T)
        Thread.MemoryBarrier()
        Address = Value
    End Sub

    ''' <summary>
    ''' Private method: handles the event from completion of a Web Service request, used by Async requests made inside the ManageUpdate method
    ''' </summary>
    ''' <param name="sender">Quanorex Web Service</param>
    ''' <param name="e">Event's parameters: .Result = CheckVersionResponse object, .Cancelled as Boolean (from base class, true if it was canceled), .Error as Exception, .UserState</param>
    ''' <remarks></remarks>
    Private Sub QuanorexWeb_CheckVersionApplicationCompletedHandler(ByVal sender As Object, ByVal e As com.ralrotix.wsapvchk.CheckVersionApplicationCompletedEventArgs)
        _timer.Enabled = False
        If (e.Error Is Nothing) Then 'no exception occurred
            _webResponse = e.Result
            VolatileWrite(_vconnectionCancelled, e.Cancelled)
        Else
            VolatileWrite(_vconnectionCancelled, True)
        End If
        VolatileWrite(_vServerConnected, True)
        RemoveHandler _quanorexWeb.CheckVersionApplicationCompleted, AddressOf QuanorexWeb_CheckVersionApplicationCompletedHandler
    End Sub

    ''' <summary>
    ''' Private method: handles the event from completion of a Web Service request, used by Async requests on the current UsbClient interface
    ''' </summary>
    ''' <param name="sender">Quanorex Web Service</param>
    ''' <param name="e">Event's parameters: .Result = GetCLOLinesOpticsResponse object, .Cancelled as Boolean (from base class, true if it was canceled), .Error as Exception, .UserState</param>
    ''' <remarks></remarks>
    Private Sub QuanorexWeb_GetCLOLinesOpticsCompletedHandler(ByVal sender As Object, ByVal e As com.ralrotix.wsapvchk.GetCLOLinesOpticsCompletedEventArgs)
        _timer.Enabled = False
        If (e.Error Is Nothing) Then 'no exception occurred
            _webRespLineOpt = e.Result
            VolatileWrite(_vconnectionCancelled, e.Cancelled)
        Else
            VolatileWrite(_vconnectionCancelled, True)
        End If
        VolatileWrite(_vServerConnected, True)
        RemoveHandler _quanorexWeb.GetCLOLinesOpticsCompleted, AddressOf QuanorexWeb_GetCLOLinesOpticsCompletedHandler
    End Sub

    ''' <summary>
    ''' Private method: handles the event from completion of a Web Service request, used by Async requests on the current UsbClient interface
    ''' </summary>
    ''' <param name="sender">Quanorex Web Service</param>
    ''' <param name="e">Event's parameters: .Result = CLOEvvanixCodeResponse object, .Cancelled as Boolean (from base class, true if it was canceled), .Error as Exception, .UserState</param>
    ''' <remarks></remarks>
    Private Sub QuanorexWeb_GetCLOEvvanixCodeCompletedHandler(ByVal sender As Object, ByVal e As com.ralrotix.wsapvchk.GetCLOEvvanixCodeCompletedEventArgs)
        _timer.Enabled = False
        If (e.Error Is Nothing) Then 'no exception occurred
            _webRespEvvanixCode = e.Result
            VolatileWrite(_vconnectionCancelled, e.Cancelled)
        Else
            VolatileWrite(_vconnectionCancelled, True)
        End If
        VolatileWrite(_vServerConnected, True)
        RemoveHandler _quanorexWeb.GetCLOEvvanixCodeCompleted, AddressOf QuanorexWeb_GetCLOEvvanixCodeCompletedHandler
    End Sub


    ''' <summary>
    ''' Connects to the internal server and set the _webResponse object with the response
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Connect()
        Try
            If Not _connected Then ' Check if already connected
                ' Check if network is available
                If Not NetworkInterface.GetIsNetworkAvailable Then
                    ' Handle situation in which network is not available
                    Throw (New NoConnectionException)
                End If
                ' Start the timer
                _timer.Enabled = True

                _webResponse = _quanorexWeb.CheckUserVersionApplication(appName, WindowsIdentity.GetCurrent.Name, If(_evvanix, "EVVANIX", "ralroTix"))
                If _webResponse.ErrorCode = 0 Then
                    _connected = True
                Else 'An error has occured
                    Throw New System.Net.WebException(LanguageStrings.StrQuanorexServerError(LanguageStrings.CurrentLanguage) & vbCrLf & _webResponse.ErrorName)
                End If
            End If
        Catch ex As System.Net.WebException
            Throw New ServerQuanorexException(LanguageStrings.StrQuanorexServerError(LanguageStrings.CurrentLanguage), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads new application Asynchronously
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DownloadApp()
        Try
            Connect()

            ' Create file app name 
            Dim fileApp As String = _webResponse.LinkSetupEsterno.Substring(_webResponse.LinkSetupEsterno.LastIndexOf("/") + 1)
            ' If the new version is about to be downloaded, we first need to check if the data directory exist:
            appDataPath = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & Path.DirectorySeparatorChar & "ralroTix"
            If Not Directory.Exists(appDataPath) Then ' if the directory does not exist, create it:
                Directory.CreateDirectory(appDataPath)
            End If
            appDataPath &= Path.DirectorySeparatorChar & fileApp

            _webClient.DownloadFileAsync(New Uri(_webResponse.LinkSetupEsterno), appDataPath)
        Catch noEx As NoConnectionException
            ManageDownloadAppException(noEx)
        Catch quanorexEx As ServerQuanorexException
            ManageDownloadAppException(quanorexEx)
        Catch ex As System.Net.WebException
            ManageDownloadAppException(ex)
        Catch ex As System.InvalidOperationException
            ManageDownloadAppException(ex)
        End Try
    End Sub

    Private Sub ManageDownloadAppException(ByVal ex As Exception)
        If _webClient.IsBusy Then _webClient.CancelAsync() 'Cancel WebClientAsync requests
        Throw ex
    End Sub

    Private Delegate Sub CloseAppCallback()

    Private Delegate Sub ManageSoftwareUpdateCallBack()

#Region "Update Handlers"
    ''' <summary>
    '''     Handles the WebClient's DownloadProgressChanged event. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Shadows Sub WebClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As Net.DownloadProgressChangedEventArgs) _
    Handles _webClient.DownloadProgressChanged
        RaiseEvent MyDownloadProgressChanged(Me, New MyDownloadProgressChangedEventArgs(e.ProgressPercentage))
    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns as a Version object the software version on the server
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property OnlineAppVersion() As Version
        Get
            Connect()
            ' Then were we the current Software version is: (Major.Minor.Build.Revision)
            Return New Version(CInt(_webResponse.MajorVersion), CInt(_webResponse.MinorVersion), 0, 0)
        End Get
    End Property

    ''' <summary>
    ''' Returns as a Version object the database version on the server
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property OnlineDbVersion() As Version
        Get
            Connect()
            Return New Version(_webResponse.DataVersion)
        End Get
    End Property
    ''' <summary>
    ''' Returns a Dictionary(Of ushort, String) containing all lines as given by web service, if connection was established with internal server
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property WebLines() As ralroTix.CDictionary(Of UShort, String)
        Get
            Dim LinesDictionary As New ralroTix.CDictionary(Of UShort, String)
            If _connected Then 'start connection timer
                _timer.Enabled = True
                _webRespLineOpt = _quanorexWeb.GetCLOLinesOptics(LanguageStrings.CurrentLanguage)
                If _webRespLineOpt.ErrorCode = 0 Then
                    For Each l As com.ralrotix.wsapvchk.Linea In _webRespLineOpt.Lines
                        LinesDictionary.Add(CUShort(l.IdLinea), l.DescLinea)
                    Next
                End If
            End If
            Return LinesDictionary
        End Get
    End Property

    ''' <summary>
    ''' Returns a list of all aviable lines as given by the web service, if connection was established with internal server and ther server returned expected values
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property WebListLines() As String()
        Get
            Dim i As Integer = 0
            Dim ListaLinee As String() = New String() {}
            If _connected Then 'start connection timer
                _timer.Enabled = True
                _webRespLineOpt = _quanorexWeb.GetCLOLinesOptics(LanguageStrings.CurrentLanguage)
                If _webRespLineOpt.ErrorCode = 0 Then
                    ReDim ListaLinee(_webRespLineOpt.Lines.Length - 1)
                    For Each l As com.ralrotix.wsapvchk.Linea In _webRespLineOpt.Lines
                        ListaLinee(i) = l.IdLinea.ToString & "-" & l.DescLinea
                        i += 1
                    Next
                End If
            End If
            Return ListaLinee
        End Get
    End Property
    ''' <summary>
    ''' Returns a Dictionary(Of Byte, String) containing all optics, as given by web service, if connection was established with internal server
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property WebOptics() As ralroTix.CDictionary(Of Byte, String)
        Get
            Dim opticsDictionary As New ralroTix.CDictionary(Of Byte, String)
            If _connected Then 'start connection timer
                _timer.Enabled = True
                _webRespLineOpt = _quanorexWeb.GetCLOLinesOptics(LanguageStrings.CurrentLanguage)
                If _webRespLineOpt.ErrorCode = 0 Then
                    For Each o As com.ralrotix.wsapvchk.Ottica In _webRespLineOpt.Optics
                        opticsDictionary.Add(CByte(o.IdOttica), o.DescOttica)
                    Next
                End If
            End If
            Return opticsDictionary
        End Get
    End Property

    ''' <summary>
    ''' Returns the Evvanix web transformed Code given as CLO Code
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property WebEvvanixCode(ByVal code As String) As String
        Get
            Dim eCode As String = ""
            If _connected Then 'start connection timer
                _timer.Enabled = True

                _webRespEvvanixCode = _quanorexWeb.GetCLOEvvanixCode(code)
                If _webRespEvvanixCode.ErrorCode = 0 Then
                    eCode = _webRespEvvanixCode.EvvanixCode
                End If
            End If
            Return eCode
        End Get
    End Property

#End Region

#Region "ManageUpdate"

    ''' <summary>
    ''' Manages the complete update of software
    ''' </summary>
    ''' <param name="appVersion">As argument receives the Software's Version</param>
    ''' <remarks></remarks>
    Public Sub ManageUpdateAsync(ByVal appVersion As Version)
        updateThread.Start(appVersion)
    End Sub

    Private Delegate Sub CloseMsgBoxCallBack(ByVal msgBox As QuanorexMessageBox)

    ''' <summary>
    ''' Thread safe method to close the MessageBox. (doesn't show it!)
    ''' </summary>
    ''' <param name="msgBox">The message box to be closed!</param>
    ''' <remarks></remarks>
    Private Sub CloseMsgBox(ByVal msgBox As QuanorexMessageBox)
        If msgBox.InvokeRequired Then
            Dim d As New CloseMsgBoxCallBack(AddressOf CloseMsgBox)
            _owner.Invoke(d, New Object() {msgBox})
        Else
            msgBox.Close()
        End If
    End Sub

    Private Delegate Sub UpdateMsgBoxModeCallBack(ByVal msgBox As QuanorexMessageBox, ByVal mode As QuanorexDialogMode)

    ''' <summary>
    ''' Method to modify the MessageBox mode (buttons and pictures) thread safely
    ''' </summary>
    ''' <param name="msgBox">The message box to be modified</param>
    ''' <param name="mode">Mode of the dialog box</param>
    ''' <remarks></remarks>
    Private Sub UpdateMsgBoxMode(ByVal msgBox As QuanorexMessageBox, ByVal mode As QuanorexDialogMode)
        If msgBox.InvokeRequired Then
            Dim d As New UpdateMsgBoxModeCallBack(AddressOf UpdateMsgBoxMode)
            _owner.Invoke(d, New Object() {msgBox, mode})
        Else
            msgBox.Mode = mode
        End If
    End Sub

    ''' <summary>
    ''' Handles the clicking and influences the localy variable handling the updateManagement
    ''' </summary>
    ''' <param name="sender">UpdateMessageBox</param>
    ''' <param name="e">Handles exclusively Yes or No events. the eventual Quit event will be handled different!</param>
    ''' <remarks></remarks>
    Private Sub UpdateMsgBox_ButtonClicked(ByVal sender As Object, ByVal e As ButtonClickedEventArgs)
        Select Case swUpdateStatus
            Case SoftwareUpdateStatus.None
                If e.Index = 1 Then ' The Update button was clicked
                    swUpdateStatus = SoftwareUpdateStatus.Download
                Else  ' The Cancel button was clicked
                    swUpdateStatus = SoftwareUpdateStatus.Done
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Gets an array with the file's names that match the current search pattern in the specified directory, using a value 
    ''' to determine whether to search subdirectories.
    ''' </summary>
    ''' <param name="path">The Path to the directory to search.</param>
    ''' <param name="searchPattern">The search string to match against the names of files in path,
    ''' can contain one or more search criterias separated by a "|"</param>
    ''' <param name="currSearchOption">One of the System.IO.SearchOption values that specifies whether 
    ''' the search operation should include all subdirectories or only the current directory.</param>
    ''' <returns>And array of string objects that contains the files path</returns>
    ''' <remarks></remarks>
    Public Shared Function GetFiles(ByVal path As String, ByVal searchPattern As String, ByVal currSearchOption As IO.SearchOption) As String()
        ' Used for the SyncSearch method
        ' Split the searchPattern to catch all possible extensions and allow a better search
        Dim searchPatterns() As String = searchPattern.Split("|"c)
        Dim mFileList As New List(Of String)

        For Each currPattern As String In searchPatterns
            mFileList.AddRange(IO.Directory.GetFiles(path, "*" & currPattern, currSearchOption))
        Next
        mFileList.Sort()

        Return mFileList.ToArray
    End Function

    ''' <summary>
    ''' My implementation of a "cheap" wait method, I know that is
    ''' considered very bad programming practice but is very easy to use.
    ''' </summary>
    ''' <param name="ms">Milliseconds the method should wait</param>
    ''' <remarks></remarks>
    Public Shared Sub Delay(ByVal ms As Integer)
        Thread.Sleep(ms)
    End Sub

    Private Sub SoftwareDownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) _
    Handles Me.AsyncSoftwareDownloadCompleted
        _quanorexMsgBox.ProgressBarVisible(False)

        If e.Cancelled Then
            _quanorexMsgBox.Mode = QuanorexDialogMode.SimpleDialogWithoutQuitButton
            MsgBox.Msg = LanguageStrings.StrDownloadInterrupted(LanguageStrings.CurrentLanguage)
        ElseIf Not (e.Error Is Nothing) Then
            _quanorexMsgBox.Mode = QuanorexDialogMode.SimpleDialog
            _quanorexMsgBox.Msg = e.Error.Message
        Else ' Success during download!
            _quanorexMsgBox.Mode = QuanorexDialogMode.SimpleDialogWithoutQuitButton
            _quanorexMsgBox.Msg = LanguageStrings.StrDownloadCompleted(LanguageStrings.CurrentLanguage)

            ' Start new Service Pack setup
            Try
                Process.Start(appDataPath)
            Catch ex As System.ComponentModel.Win32Exception
                _quanorexMsgBox.Mode = QuanorexDialogMode.SimpleDialog
                MessageBox.Show(ex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        swUpdateStatus = SoftwareUpdateStatus.Done
    End Sub

    Private Sub SoftwareDownloadProgressChanged(ByVal sender As Object, ByVal e As MyDownloadProgressChangedEventArgs) _
    Handles Me.MyDownloadProgressChanged
        MsgBox.SetProgressBarValue(e.ProgressPercentage)
    End Sub

    Private Enum SoftwareUpdateStatus
        None = 0
        Download = 1
        Cancel = 2
        Waiting = 3
        Done = 4
    End Enum
#End Region

End Class

''' <summary>
''' Class that defines the ProgressPercentage value of a DownloadProgressChanged Asyncronous Web request
''' </summary>
''' <remarks></remarks>
Public Class MyDownloadProgressChangedEventArgs
    Inherits EventArgs

    Private _progressPercentage As Integer
    Public ReadOnly Property ProgressPercentage() As Integer
        Get
            Return _progressPercentage
        End Get
    End Property

    Public Sub New(ByVal progressPercentage As Integer)
        _progressPercentage = progressPercentage
    End Sub
End Class
