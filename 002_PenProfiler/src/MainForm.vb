' Builds the application's main window and gets it ready to start. The constructor creates the
' designer controls first, then works out the archive folders, fixed colours and version info.
' Related controls are grouped into arrays so that one index picks a matching set across tabs. It
' then creates the USB pen profiler and hooks its lifecycle events, and attaches shared handlers
' to the language buttons, trackbars, add buttons, form events and tab-page resizes. Only after
' all of that does it enter the first phase of the phase sequence. Main turns on visual styles and
' then runs this form on an STA thread.
Imports System.ComponentModel
Imports System.Threading
Imports CForms
Imports ralroTix
Imports MultiTrackbar
Imports Microsoft.Win32.SafeHandles

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits Form
#Region "Objects of Main Form"

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Lstatus As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TimerPhase As System.Windows.Forms.Timer
    Friend WithEvents Timeout As System.Windows.Forms.Timer
    Friend WithEvents LprogId As System.Windows.Forms.Label
    Friend WithEvents LconfigName As System.Windows.Forms.Label
    Friend WithEvents TimerRefreshFlow1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdBack As LordalorButton
    Friend WithEvents cmdArchivio As LordalorButton
    Friend WithEvents cmdSave As LordalorButton
    Friend WithEvents cmdUpdate As LordalorButton
    Friend WithEvents cmdQuit As LordalorRound
    Friend WithEvents cmdMin As LordalorMinimize
    Friend WithEvents LordalorHelp1 As LordalorHelp
    Friend WithEvents Lver As System.Windows.Forms.Label
    Friend WithEvents statusStripPanel As System.Windows.Forms.Panel
    Friend WithEvents toolStripPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents cloResultsTable As CloResultsTable
    Friend WithEvents quanorexTab1 As LordalorButton
    Friend WithEvents toolstripLordalorButton As LordalorButton
    Friend WithEvents quanorexTab5 As LordalorButton
    Friend WithEvents quanorexTab4 As LordalorButton
    Friend WithEvents quanorexTab3 As LordalorButton
    Friend WithEvents quanorexTab2 As LordalorButton
    Friend WithEvents saveConfigButton As LordalorButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents dimProfilesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents cloMenuPCLabel As System.Windows.Forms.Label
    Friend WithEvents cloMenuNewLabel As System.Windows.Forms.Label
    Friend WithEvents languageTabPage As System.Windows.Forms.TabPage
    Friend WithEvents cmdSearch As LordalorButton
    Friend WithEvents PanelLanguage As System.Windows.Forms.Panel
    Friend WithEvents cmdSpa As Glass.GlassButton
    Friend WithEvents cmdGer As Glass.GlassButton
    Friend WithEvents cmdEng As Glass.GlassButton
    Friend WithEvents cmdFra As Glass.GlassButton
    Friend WithEvents cmdIta As Glass.GlassButton
    Friend WithEvents TabControl1 As CForms.CTabControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dimProfilesTabControl As CForms.CTabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Mtrackbar61 As MultiTrackbar.Mtrackbar6
    Friend WithEvents Flow1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DimPanel1 As DimPanel
    Friend WithEvents midnightCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1b As System.Windows.Forms.TabPage
    Friend WithEvents Label_1b As System.Windows.Forms.Label
    Friend WithEvents addDx1b As Glass.GlassButton
    Friend WithEvents AddSx1b As Glass.GlassButton
    Friend WithEvents FlowDX1b As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DimPanelEdit2_1b As DimPanelEdit
    Friend WithEvents FlowSX1b As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DimPanelEdit1_1b As DimPanelEdit
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Flow2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DimPanel2 As DimPanel
    Friend WithEvents Mtrackbar62 As MultiTrackbar.Mtrackbar6
    Friend WithEvents cloParamsEraseButton As LordalorButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cloResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dimHelpLabel1 As System.Windows.Forms.Label
    Friend WithEvents dimHelpLabel2 As System.Windows.Forms.Label
    Friend WithEvents productSelectionTabPage As System.Windows.Forms.TabPage
    Friend WithEvents noProductCodeLabel As System.Windows.Forms.Label
    Friend WithEvents withProductCodeLabel As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents versionLabel As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cloMenuWebLabel As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' ReadOnly fields can only be assigned in a constructor, so these paths and constants are
    ''' fixed once the form has been constructed.
    ''' </summary>
    Private ReadOnly APP_PATH As String
    Private ReadOnly CLO_SAVING_PATH As String
    Private ReadOnly CONF_EXT As String
    Private ReadOnly STD_SAVING_PATH As String
    Private ReadOnly COORDINATES_PATH As String
    Private Const DIMM_RESET_VALUE As Integer = -1
    Private ReadOnly quanorexRedColor As Color
    Private ReadOnly quanorexGrayColor As Color
    ''' <summary>
    ''' Public, unlike the other constants, so code outside this form can read this file extension.
    ''' </summary>
    Public Const DB_EXT As String = ".zip"
    ''' <summary>
    ''' Assigned once in the constructor from the bytes of an ASCII literal, one byte per character,
    ''' and never reassigned afterwards.
    ''' </summary>
    Private ReadOnly key As Byte()
    Private ReadOnly dbKey As String
    ''' <summary>
    ''' Starts as True in the constructor.
    ''' </summary>
    Private first As Boolean
    Private configName As ConfigName_dt
    Private cloResultIndex As ArrayList
    Private cloResultTypeAlg As ArrayList
    Private backButtonMode As BackButtonModeEnum
    ''' <summary>
    ''' These control arrays are filled in the constructor after InitializeComponent, so position i
    ''' in each array refers to the controls of the same tab.
    ''' </summary>
    Private quanorexTabs As LordalorButton()
    Private midnightCheckBoxes As CheckBox()
    ''' <summary>
    ''' Holds four pages, while tabPages also holds the fifth page and the four "b" pages, nine in
    ''' all, so an index means different things in the two arrays.
    ''' </summary>
    Private _currTabPage As TabPage()
    Private tabPages As TabPage()
    Private _configModified As Boolean
    Private penDrive As ralroTix.UsbPenProfiler
    Private currWindow As WindowEnum
    Private selectedCloResultIndex As Integer
    Private productLines As ralroTix.CDictionary(Of UShort, String)
    Private optics As ralroTix.CDictionary(Of Byte, String)
    ''' <summary>
    ''' Sets the size of _diff and _deltas. With VB's inclusive upper bound, YEAR_DAYS - 1 gives
    ''' indices 0 to 365, so 366 slots in all, which is enough for a leap year.
    ''' </summary>
    Private Const YEAR_DAYS As Integer = 366
    Private cloPanelMode As CloParametersPanelMode
    Private dbName As String
    Private dbVersion As Version
    Private appVersion As Version
    Private pathFileNameImport As String
    Private InputParam As OptmizerRequest
    Private Solution As OptmizerSolution()
    Private TipoSave As String
    Private cloConfig As ralroTix.CloConfiguration
    Private cpiConfig As ralroTix.CloConfiguration
    Private cpiBasicConfig As ralroTix.CloConfiguration
    Private cloConfigEff As ralroTix.CloConfiguration
    Private cpiConfigEff As ralroTix.CloConfiguration
    Private cpiBasicConfigEff As ralroTix.CloConfiguration
    Private unmatchedDb As Boolean
    Private modificationEnabled As Object
    Private mustWriteOnPenDrive As Boolean
    Private avgDim As Double
    Private readBackBufferList As List(Of Byte())
    Private panelDefaultLocation As Point
    Private mode As ralroTix.UsbPenProfiler.ConfigType
    Private Origmode As ralroTix.UsbPenProfiler.ConfigType
    Private setFirstTab As Boolean
    Private saved_alphapanel As TabPage
    Private flows As FlowLayoutPanel()
    Private flowsDXb As FlowLayoutPanel()
    Private flowsSXb As FlowLayoutPanel()
    Private D1SelectedRowIndex As Integer
    Private unzippedDbPath As String
    Private calcCurrPower As Boolean
    Private _evvanix As Boolean
    Private readCloFromPC As Boolean
    Private _enabled As Boolean
    Private _diff As UShort()
    Private _deltas As UShort()
    Private Const MINUTE_GRANA As Integer = 10
    Private Myprofiles As ralroTix.ProfileFile()
    Private fileObjects As ArrayList
    Private MyMappoint As ralroTix.MappointFile
    Private MyMappointBck As ralroTix.MappointFile
    Private MyAdditionalInfo As AdditionalInfo
    Private MyDiff As UShort()
    Private MyDeltaFromSunset As UShort()
    Private PreviuosDim As Integer()()
    Private temp_minute_duration As Integer()
    Private MinuteDuration As Integer()
    Private dimmer_value As Integer()
    Private num_intervals As Integer
    Private CoordinateInvertite As Boolean
    Private BAUDRATE As String
    Private UpdateClickFlag As SaveProfileOnArchiveMode
    Private RELOAD_REPEAT As Long
    Private Phase As EnumPhase
    Private PhaseTarget As EnumPhase
    Private PhaseLast As EnumPhase
    Private mySize As Size
    Private offScreenBmp As Bitmap

    ''' <summary>
    ''' InitializeComponent has to run first, because every array and AddHandler below reads control
    ''' fields that are Nothing until the designer code creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        APP_PATH = AppDomain.CurrentDomain.BaseDirectory
        ' Archives under the user's application data, one folder per kind; callers append name & CONF_EXT
        Dim dataPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.ProductName)
        ' STD_SAVING_PATH and CLO_SAVING_PATH end with a directory separator so that a name can be
        ' appended by plain concatenation. For example, the Standard folder under the product's
        ' ApplicationData folder plus "x" plus CONF_EXT gives a file inside that folder.
        ' COORDINATES_PATH has no trailing separator and sits under the install folder, not the
        ' user's data folder.
        STD_SAVING_PATH = IO.Path.Combine(dataPath, "Standard") & IO.Path.DirectorySeparatorChar
        CLO_SAVING_PATH = IO.Path.Combine(dataPath, "CLO") & IO.Path.DirectorySeparatorChar
        COORDINATES_PATH = IO.Path.Combine(APP_PATH, "Coordinates")
        CONF_EXT = ".xml"
        key = System.Text.Encoding.ASCII.GetBytes("PenProf1")
        quanorexRedColor = Color.FromArgb(230, 54, 44)
        quanorexGrayColor = Color.FromArgb(240, 240, 240)
        first = True
        ' The version is read from the running assembly's own metadata, so it follows the build
        ' and not any setting.
        appVersion = Reflection.Assembly.GetExecutingAssembly().GetName().Version
        ' Taken after InitializeComponent and before any Resize event is handled, so it records
        ' the size the designer gave the form.
        mySize = Me.Size
        fileObjects = New ArrayList
        cloResultIndex = New ArrayList
        cloResultTypeAlg = New ArrayList
        ' The order of each array literal sets which control sits at each index, and handlers that
        ' work from an index depend on that order. Reordering an array would make an index point
        ' at another tab's control.
        quanorexTabs = {quanorexTab1, quanorexTab2, quanorexTab3, quanorexTab4, quanorexTab5}
        midnightCheckBoxes = {midnightCheckBox1, midnightCheckBox2, midnightCheckBox3, midnightCheckBox4}
        _currTabPage = {TabPage1, TabPage2, TabPage3, TabPage4}
        tabPages = {TabPage1, TabPage2, TabPage3, TabPage4, TabPage5, TabPage1b, TabPage2b, TabPage3b, TabPage4b}
        flows = {Flow1, Flow2, Flow3, Flow4}
        flowsDXb = {FlowDX1b, FlowDX2b, FlowDX3b, FlowDx4b}
        flowsSXb = {FlowSX1b, FlowSX2b, FlowSX3b, FlowSX4b}
        ' Creates a jagged array of four rows, indices 0 to 3, with every row still Nothing until
        ' something assigns it.
        PreviuosDim = New Integer(3)() {}
        ' VB array bounds are inclusive, so New Integer(5) gives six elements (0 to 5), and New
        ' Integer(4) for MinuteDuration gives five elements.
        dimmer_value = New Integer(5) {}
        temp_minute_duration = New Integer(5) {}
        MinuteDuration = New Integer(4) {}
        _diff = New UShort(YEAR_DAYS - 1) {}
        _deltas = New UShort(YEAR_DAYS - 1) {}
        MyAdditionalInfo.Init()

        ' The folder comes from My.Settings.PenFolder, so the location is taken from the saved
        ' settings when the form is built. All eight event handlers are attached straight after
        ' creation, so anything penDrive raises from here on is received.
        penDrive = New ralroTix.UsbPenProfiler(My.Settings.PenFolder)
        AddHandler penDrive.Connecting, AddressOf Handler_UsbPenProfilerConnecting
        AddHandler penDrive.Connected, AddressOf Handler_UsbPenProfilerConnected
        AddHandler penDrive.Disconnected, AddressOf Handler_UsbPenProfilerDisconnected
        AddHandler penDrive.ReadDone, AddressOf Handler_UsbPenProfilerReadDone
        AddHandler penDrive.WriteVerifying, AddressOf Handler_UsbPenProfilerWriteVerifying
        AddHandler penDrive.WriteDone, AddressOf Handler_UsbPenProfilerWriteDone
        AddHandler penDrive.EraseDone, AddressOf Handler_UsbPenProfilerEraseDone
        AddHandler penDrive.Error, AddressOf Handler_UsbPenProfilerError
        ' This has to come before the QuanorexUpdateManager is created, because the value is
        ' passed into its constructor.
        Evvanix = CheckEvvanixReg()
        updateManager = New QuanorexUpdateManager(Me, Evvanix)

        ' One handler serves all five language buttons. It gets the clicked button as the event's
        ' sender, so adding a language only needs another entry in this list.
        For Each b As Glass.GlassButton In {cmdIta, cmdFra, cmdEng, cmdGer, cmdSpa}
            AddHandler b.Click, AddressOf cmdLanguage_Click
        Next
        ' The four trackbars share Mtrackbar_Scrolling in the same way, with the sending trackbar
        ' telling them apart.
        For Each t As MultiTrackbar.Mtrackbar6 In {Mtrackbar61, Mtrackbar62, Mtrackbar63, Mtrackbar64}
            AddHandler t.Scrolling, AddressOf Mtrackbar_Scrolling
        Next
        ' Each left-side add button on the four "b" tabs is wired to AddSx_Click, and the matching
        ' right-side buttons below are wired to AddDx_Click.
        For Each b As Glass.GlassButton In {AddSx1b, AddSx2b, AddSx3b, AddSx4b}
            AddHandler b.Click, AddressOf AddSx_Click
        Next
        For Each b As Glass.GlassButton In {addDx1b, AddDx2b, AddDx3b, AddDx4b}
            AddHandler b.Click, AddressOf AddDx_Click
        Next
        ' Form events are hooked here in code, not in the designer. The Load handler then runs
        ' when Application.Run first shows the form, which is after this constructor has finished.
        AddHandler Me.Load, AddressOf Form1_Load
        AddHandler Me.MouseDown, AddressOf Form1_MouseDown
        AddHandler Me.MouseClick, AddressOf Form1_Click
        AddHandler Me.MouseMove, AddressOf Form1_MouseMove
        AddHandler Me.Resize, AddressOf Form1_Resize
        ' Each of these tab pages has its own resize handler, so each one lays itself out again
        ' when its size changes.
        AddHandler cloInputParamsTabPage.Resize, AddressOf CloInputParamsTabPage_Resize
        AddHandler productSelectionTabPage.Resize, AddressOf ProductSelectionTabPage_Resize
        AddHandler selectModeTabPage.Resize, AddressOf SelectModeTabPage_Resize
        AddHandler importConfigTabPage.Resize, AddressOf ImportConfigTabPage_Resize
        AddHandler cloMenuTabPage.Resize, AddressOf CloMenuTabPage_Resize
        AddHandler languageTabPage.Resize, AddressOf LanguageTabPage_Resize
        AddHandler TabControl1.SelectedIndexChanged, AddressOf Handler_TabControl1SelectedIndexChanged

        ' Entering the first phase is the last step of the constructor, so that phase already sees
        ' the filled arrays and all the attached handlers.
        PhaseGo(EnumPhase.PHASE_LANGUAGE_CHOICE)
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for COM-based features such
    ''' as the common file dialogs and the clipboard.
    ''' </summary>
    <STAThread()>
    Public Shared Sub Main()
        ' Visual styles have to be enabled before any control is created, which is why this runs
        ' before the New MainForm() on the next line.
        Application.EnableVisualStyles()
        ' Blocks and runs the message loop until the form is closed, and the application ends
        ' after that.
        Application.Run(New MainForm())
    End Sub
End Class
