' Loads saved configurations from disk into the main form's shared state and moves the form to the
' matching screen. The file-menu handler asks for a file and, depending on whether
' CheckEncryptedFile accepts it with the key, hands it either to the optimizer-save loader or to
' the standard-profile loader. The optimizer-save loader builds six CloConfiguration objects
' (economic and efficient variants of CLO, CPI and the basic STANDARD set) from one request. The
' standard-profile loader reads four ProfileFile items and a map point. The loaders share
' fileObjects, Myprofiles, MyMappoint, mode and configName: each clears fileObjects before
' LoadFile refills it, and on failure restores the backed-up config name before the Finally block
' copies that name into the label.
Option Strict Off
Imports Microsoft.Win32
Imports CForms
Imports ralroTix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for the new-CLO menu button. mode is set to CLO before the dialog, so it stays CLO if
    ''' the dialog is cancelled. backButtonMode and readCloFromPC sit outside the If, so they are
    ''' also set on cancel.
    ''' </summary>
    Private Sub CloMenuFileButton_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles cloMenuNewButton.Click
        mode = UsbPenProfiler.ConfigType.CLO
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim fileName As String = OpenFileDialog1.FileName
            fileObjects.Clear()
            ' A file that passes CheckEncryptedFile with the key goes to the optimizer-save
            ' loader. Any other file is treated as a standard profile, and mode is switched first
            ' so the profile loader runs under STANDARD_PROFILE.
            If CheckEncryptedFile(fileName, fileObjects, True, key) Then
                LoadCloConfigFileDlg(fileName)
            Else
                mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE
                LoadStdProfileFile(fileName)
            End If
        End If
        backButtonMode = BackButtonModeEnum.BackToCloMenuTab
        readCloFromPC = True


    End Sub

    ''' <summary>
    ''' Reads a file whose items sit at fixed indexes: 0 holds the CLO save data with the panel
    ''' mode, 1 the CPI data and 2 the basic CPI data. Only when the CLO configuration has
    ''' Dimmeration set, 3 holds the profile and 4 the map point. The count variable follows that
    ''' order, so inserting an item before index 3 shifts every later read.
    ''' </summary>
    Private Sub LoadCloConfigFile(ByVal filename As String)
        Try
            ' modificationEnabled is turned off before anything is loaded and again in Finally, so
            ' it stays off whether the load succeeds or fails.
            modificationEnabled = False
            fileObjects.Clear()
            Myprofiles.Initialize()
            ' Loaded with the encryption flag False, unlike the dialog path, which passes True;
            ' the key is passed either way.
            LoadFile(filename, fileObjects, False, key)
            configName.ConfigName = filename
            Dim count As Integer = 0
            Dim cloSaveData As CloSaveData = fileObjects(count)
            count += 1
            cloConfig = cloSaveData.CloConfig
            cloConfigEff = cloSaveData.CloConfig
            cloPanelMode = cloSaveData.CloPanelMode
            count = 1
            Dim cpiSavedData As CloSaveData = fileObjects(count)
            count += 1
            cpiConfig = cpiSavedData.CloConfig
            cpiConfigEff = cpiSavedData.CloConfig
            count = 2
            Dim cpiBasicSavedData As CloSaveData = fileObjects(count)
            count += 1
            cpiBasicConfig = cpiBasicSavedData.CloConfig
            cpiBasicConfigEff = cpiBasicSavedData.CloConfig
            ' Dimmeration decides whether items 3 and 4 are read. The profile must be in
            ' Myprofiles(0) and MyMappoint must be set before ComposeSunFiles runs.
            If cloConfig.Dimmeration Then
                Myprofiles(0) = fileObjects(count)
                count += 1
                MyMappoint = fileObjects(count)
                count += 1
                ComposeSunFiles()
                mode = UsbPenProfiler.ConfigType.PROFILED_CLO
                setFirstTab = True
            End If
            ' ConfigModified is cleared only after LoadCloConfiguration, so the loaded state
            ' starts unmodified whatever that call sets. The panel mode read from the file then
            ' picks the input screen.
            LoadCloConfiguration()
            ConfigModified = False
            If cloPanelMode = CloParametersPanelMode.InsertProductMode Then
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_PRODUCT_CODE_INPUT_PARAMS)
            Else
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS)
            End If
        Catch ex As UnmatchedDbVersionException
            configName.RestoreBckConfig()
            Beep()
        Finally
            LconfigName.Text = configName.ConfigName
            modificationEnabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Treats the stored value as a voltage threshold, where 160 or more gives True. For example,
    ''' 230 gives True, while 110 and 159 give False.
    ''' </summary>
    Private Function CheckifENEC(ByVal Voltage As Integer) As Boolean
        If Voltage < 160 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Cuts names longer than 12 characters to their first 11 before trimming, so a 13-character
    ''' name becomes at most 11 characters. A 12-character name passes whole and is only trimmed. A
    ''' null name throws on Length.
    ''' </summary>
    Private Function ProjectNameToWriteUSB(ByVal ProjectName As String) As String
        If ProjectName.Length > 12 Then
            Return ProjectName.Substring(0, 11).Trim
        End If
        Return ProjectName.Trim
    End Function

    ''' <summary>
    ''' Loads an optimizer save in which item 0 is an OptmizerSaveConfigRequest holding the input
    ''' parameters, the solutions array and TipoSave. When Dimmeration is set, items 1 and 2 hold
    ''' the profile and the map point. The method builds six CloConfiguration objects for the
    ''' request's dbVersion and fills them with the same input values. It then routes each
    ''' solution's first output to the matching configuration and picks the panel mode and screen.
    ''' </summary>
    Private Sub LoadCloConfigFileDlg(ByVal pathfilename As String)
        Try
            CoordinateInvertite = False
            modificationEnabled = False
            fileObjects.Clear()
            Myprofiles.Initialize()
            ' fileObjects is cleared before LoadFile fills it again, so nothing from the
            ' menu-handler check or an earlier load survives.
            LoadFile(pathfilename, fileObjects, True, key)
            Dim Lines As String()
            Dim configFileName As String
            ' The display name is the file name without folder or extension: a path ending in
            ' Plant.clo shows Plant. The full path is kept separately in pathFileNameImport.
            configFileName = System.IO.Path.GetFileNameWithoutExtension(pathfilename)
            pathFileNameImport = pathfilename
            configName.ConfigName = configFileName

            Dim saveRequest As OptmizerSaveConfigRequest = fileObjects(0)
            InputParam = saveRequest.OptmizerInput
            Solution = saveRequest.Solution
            TipoSave = saveRequest.TipoSave
            ' The six configurations are created before validation, so even a rejected file leaves
            ' fresh, empty configurations with the file's dbVersion in place.
            cloConfig = New CloConfiguration(Me.InputParam.dbVersion)
            cpiConfig = New CloConfiguration(Me.InputParam.dbVersion)
            cpiBasicConfig = New CloConfiguration(Me.InputParam.dbVersion)
            cloConfigEff = New CloConfiguration(Me.InputParam.dbVersion)
            cpiConfigEff = New CloConfiguration(Me.InputParam.dbVersion)
            cpiBasicConfigEff = New CloConfiguration(Me.InputParam.dbVersion)

            ' A file is rejected when Solution is null or empty, or, for TipoSave 0, when the
            ' first solution has no output data. Each rejection restores the previous config name
            ' and returns, and the Finally block still runs and shows that name.
            If saveRequest.Solution Is Nothing Then
                configName.RestoreBckConfig()
                MessageBox.Show(StrInvalidFileFromFileDlg(CurrentLanguage), StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                If saveRequest.Solution.Length = 0 Then
                    configName.RestoreBckConfig()
                    MessageBox.Show(StrInvalidFileFromFileDlg(CurrentLanguage), StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    If saveRequest.TipoSave = 0 Then
                        If saveRequest.Solution(0).myOutputData Is Nothing Then
                            configName.RestoreBckConfig()
                            MessageBox.Show(StrInvalidFileFromFileDlg(CurrentLanguage), StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            If saveRequest.Solution(0).myOutputData.Length = 0 Then
                                configName.RestoreBckConfig()
                                MessageBox.Show(StrInvalidFileFromFileDlg(CurrentLanguage), StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            Dim listaProduct As New CDictionary(Of UShort, String)
            ' Each product line is a code-name string split on dashes, so "12-Street" gives key 12
            ' and name "Street". Only the first two parts are used, so extra dashes cut the rest
            ' of the name off. A line without a dash throws on Lines(1), and a non-numeric code
            ' throws in Convert.ToInt32; neither is caught by the version-mismatch handler.
            For i As Integer = 0 To saveRequest.OptmizerInput.Lines.Length - 1
                Dim line = saveRequest.OptmizerInput.Lines(i).ToString()
                Lines = line.Split("-")
                Dim nameLine As String = Lines(1)
                Dim codeLine As Integer = Convert.ToInt32(Lines(0))
                listaProduct.Add(codeLine, nameLine)
            Next
            productLines = listaProduct
            ' All six configurations receive the same input fields; only CPI and Economic differ.
            ' CPI is False for the two CLO objects and True for the four CPI ones. Economic is
            ' True for the three base objects and False for the three Eff ones.
            cloConfig.CPI = False
            cloConfig.Economic = True
            cloConfig.ProductCode = saveRequest.OptmizerInput.ProductCode
            cloConfig.ProjectName = saveRequest.OptmizerInput.ProjectName
            cloConfig.TAmb = saveRequest.OptmizerInput.TAmb
            cloConfig.TColor = saveRequest.OptmizerInput.TColor
            cloConfig.YearMax = saveRequest.OptmizerInput.YearMax
            cloConfig.Dimmeration = saveRequest.OptmizerInput.Dimmeration
            ' Enec on every configuration is a threshold flag from CheckifENEC, while the raw Enec
            ' value is kept as the voltage in cloParamsTable below.
            cloConfig.Enec = CheckifENEC(saveRequest.OptmizerInput.Enec)
            cloConfig.Evvanix = saveRequest.OptmizerInput.Evvanix
            cloConfig.EvvanixProductCode = saveRequest.OptmizerInput.EvvanixProductCode
            cloConfig.Flux = saveRequest.OptmizerInput.Flux
            cloConfig.HDay = saveRequest.OptmizerInput.HDay
            cloConfig.LedLifeTime = saveRequest.OptmizerInput.LedLifeTime
            cloConfig.LMF = saveRequest.OptmizerInput.LMF
            cpiConfig.CPI = True
            cpiConfig.Economic = True
            cpiConfig.ProductCode = saveRequest.OptmizerInput.ProductCode
            cpiConfig.ProjectName = saveRequest.OptmizerInput.ProjectName
            cpiConfig.TAmb = saveRequest.OptmizerInput.TAmb
            cpiConfig.TColor = saveRequest.OptmizerInput.TColor
            cpiConfig.YearMax = saveRequest.OptmizerInput.YearMax
            cpiConfig.Dimmeration = saveRequest.OptmizerInput.Dimmeration
            cpiConfig.Enec = CheckifENEC(saveRequest.OptmizerInput.Enec)
            cpiConfig.Evvanix = saveRequest.OptmizerInput.Evvanix
            cpiConfig.EvvanixProductCode = saveRequest.OptmizerInput.EvvanixProductCode
            cpiConfig.Flux = saveRequest.OptmizerInput.Flux
            cpiConfig.HDay = saveRequest.OptmizerInput.HDay
            cpiConfig.LedLifeTime = saveRequest.OptmizerInput.LedLifeTime
            cpiConfig.LMF = saveRequest.OptmizerInput.LMF
            cpiBasicConfig.CPI = True
            cpiBasicConfig.Economic = True
            cpiBasicConfig.ProductCode = saveRequest.OptmizerInput.ProductCode
            cpiBasicConfig.ProjectName = saveRequest.OptmizerInput.ProjectName
            cpiBasicConfig.TAmb = saveRequest.OptmizerInput.TAmb
            cpiBasicConfig.TColor = saveRequest.OptmizerInput.TColor
            cpiBasicConfig.YearMax = saveRequest.OptmizerInput.YearMax
            cpiBasicConfig.Dimmeration = saveRequest.OptmizerInput.Dimmeration
            cpiBasicConfig.Enec = CheckifENEC(saveRequest.OptmizerInput.Enec)
            cpiBasicConfig.Evvanix = saveRequest.OptmizerInput.Evvanix
            cpiBasicConfig.EvvanixProductCode = saveRequest.OptmizerInput.EvvanixProductCode
            cpiBasicConfig.Flux = saveRequest.OptmizerInput.Flux
            cpiBasicConfig.HDay = saveRequest.OptmizerInput.HDay
            cpiBasicConfig.LedLifeTime = saveRequest.OptmizerInput.LedLifeTime
            cpiBasicConfig.LMF = saveRequest.OptmizerInput.LMF
            cloConfigEff.CPI = False
            cloConfigEff.Economic = False
            cloConfigEff.ProductCode = saveRequest.OptmizerInput.ProductCode
            cloConfigEff.ProjectName = saveRequest.OptmizerInput.ProjectName
            cloConfigEff.TAmb = saveRequest.OptmizerInput.TAmb
            cloConfigEff.TColor = saveRequest.OptmizerInput.TColor
            cloConfigEff.YearMax = saveRequest.OptmizerInput.YearMax
            cloConfigEff.Dimmeration = saveRequest.OptmizerInput.Dimmeration
            cloConfigEff.Enec = CheckifENEC(saveRequest.OptmizerInput.Enec)
            cloConfigEff.Evvanix = saveRequest.OptmizerInput.Evvanix
            cloConfigEff.EvvanixProductCode = saveRequest.OptmizerInput.EvvanixProductCode
            cloConfigEff.Flux = saveRequest.OptmizerInput.Flux
            cloConfigEff.HDay = saveRequest.OptmizerInput.HDay
            cloConfigEff.LedLifeTime = saveRequest.OptmizerInput.LedLifeTime
            cloConfigEff.LMF = saveRequest.OptmizerInput.LMF
            cpiConfigEff.CPI = True
            cpiConfigEff.Economic = False
            cpiConfigEff.ProductCode = saveRequest.OptmizerInput.ProductCode
            cpiConfigEff.ProjectName = saveRequest.OptmizerInput.ProjectName
            cpiConfigEff.TAmb = saveRequest.OptmizerInput.TAmb
            cpiConfigEff.TColor = saveRequest.OptmizerInput.TColor
            cpiConfigEff.YearMax = saveRequest.OptmizerInput.YearMax
            cpiConfigEff.Dimmeration = saveRequest.OptmizerInput.Dimmeration
            cpiConfigEff.Enec = CheckifENEC(saveRequest.OptmizerInput.Enec)
            cpiConfigEff.Evvanix = saveRequest.OptmizerInput.Evvanix
            cpiConfigEff.EvvanixProductCode = saveRequest.OptmizerInput.EvvanixProductCode
            cpiConfigEff.Flux = saveRequest.OptmizerInput.Flux
            cpiConfigEff.HDay = saveRequest.OptmizerInput.HDay
            cpiConfigEff.LedLifeTime = saveRequest.OptmizerInput.LedLifeTime
            cpiConfigEff.LMF = saveRequest.OptmizerInput.LMF
            cpiBasicConfigEff.CPI = True
            cpiBasicConfigEff.Economic = False
            cpiBasicConfigEff.ProductCode = saveRequest.OptmizerInput.ProductCode
            cpiBasicConfigEff.ProjectName = saveRequest.OptmizerInput.ProjectName
            cpiBasicConfigEff.TAmb = saveRequest.OptmizerInput.TAmb
            cpiBasicConfigEff.TColor = saveRequest.OptmizerInput.TColor
            cpiBasicConfigEff.YearMax = saveRequest.OptmizerInput.YearMax
            cpiBasicConfigEff.Dimmeration = saveRequest.OptmizerInput.Dimmeration
            cpiBasicConfigEff.Enec = CheckifENEC(saveRequest.OptmizerInput.Enec)
            cpiBasicConfigEff.Evvanix = saveRequest.OptmizerInput.Evvanix
            cpiBasicConfigEff.EvvanixProductCode = saveRequest.OptmizerInput.EvvanixProductCode
            cpiBasicConfigEff.Flux = saveRequest.OptmizerInput.Flux
            cpiBasicConfigEff.HDay = saveRequest.OptmizerInput.HDay
            cpiBasicConfigEff.LedLifeTime = saveRequest.OptmizerInput.LedLifeTime
            cpiBasicConfigEff.LMF = saveRequest.OptmizerInput.LMF

            ' LMF and the CO2 constant are converted to Single for the parameter table.
            cloParamsTable.MF_Anni = saveRequest.OptmizerInput.MF_Anni
            cloParamsTable.LMF = CSng(saveRequest.OptmizerInput.LMF)
            cloParamsTable.KCO2 = CSng(saveRequest.OptmizerInput.c02Constant)
            cloParamsTable.Voltage = saveRequest.OptmizerInput.Enec

            Dim DimVetOut As Integer
            ' DimVetOut is the upper bound of each output array, so each array holds DimVetOut + 1
            ' slots, and TipoSave 0 gives one slot. Otherwise the bound is Length / 6 - 1,
            ' computed in floating point and rounded to Integer under Option Strict Off. Six
            ' solutions give 0, twelve give 1, and nine give 0.5, which rounds to 0. Negative
            ' results are raised to 0.
            If saveRequest.TipoSave = 0 Then
                DimVetOut = 0
            Else
                Try
                    DimVetOut = saveRequest.Solution.Length / 6 - 1
                Catch ex As Exception
                    DimVetOut = 0
                End Try
            End If
            If DimVetOut < 0 Then
                DimVetOut = 0
            End If

            Dim EconomicOutPutDataClo(DimVetOut) As CloOutData
            Dim EfficientOutPutDataClo(DimVetOut) As CloOutData
            Dim EconomicOutPutDataCpi(DimVetOut) As CloOutData
            Dim EfficientOutPutDataCpi(DimVetOut) As CloOutData
            Dim EconomicOutPutDataCpiBasic(DimVetOut) As CloOutData
            Dim EfficientOutPutDataCpiBasic(DimVetOut) As CloOutData
            Dim CntEconomicOutPutDataClo As Integer
            Dim CntEfficientOutPutDataClo As Integer
            Dim CntEconomicOutPutDataCpi As Integer
            Dim CntEfficientOutPutDataCpi As Integer
            Dim CntEconomicOutPutDataCpiBasic As Integer
            Dim CntEfficientOutPutDataCpiBasic As Integer
            CntEconomicOutPutDataClo = 0
            CntEfficientOutPutDataClo = 0
            CntEconomicOutPutDataCpi = 0
            CntEfficientOutPutDataCpi = 0
            CntEconomicOutPutDataCpiBasic = 0
            CntEfficientOutPutDataCpiBasic = 0

            ' For TipoSave 0, the CLO product line and optic are first taken from the first
            ' solution, whose output the validation above checked. An economic CLO solution in the
            ' loop overwrites them later.
            If saveRequest.TipoSave = 0 Then
                cloConfig.ProductLineID = saveRequest.Solution(0).myOutputData(0).ProductLineID
                cloConfig.OpticID = saveRequest.Solution(0).myOutputData(0).OpticID
            End If
            ' Solutions are routed by the exact TypeCalculation text: "CLO" to the CLO pair, "CPI"
            ' to the CPI pair and "STANDARD" to the basic CPI pair; other values are skipped. A
            ' solution flagged both Economic and Efficient lands in both arrays. Only
            ' myOutputData(0) is used, and each match overwrites the target's ProductLineID and
            ' OpticID, so the last matching solution wins.
            For Each sol As OptmizerSolution In saveRequest.Solution
                If sol.TypeCalculation = "CLO" Then
                    If sol.Economic Then
                        EconomicOutPutDataClo(CntEconomicOutPutDataClo) = sol.myOutputData(0)
                        CntEconomicOutPutDataClo += 1
                        cloConfig.ProductLineID = sol.myOutputData(0).ProductLineID
                        cloConfig.OpticID = sol.myOutputData(0).OpticID
                    End If
                    If sol.Efficient Then
                        EfficientOutPutDataClo(CntEfficientOutPutDataClo) = sol.myOutputData(0)
                        CntEfficientOutPutDataClo += 1
                        cloConfigEff.ProductLineID = sol.myOutputData(0).ProductLineID
                        cloConfigEff.OpticID = sol.myOutputData(0).OpticID
                    End If
                End If
                If sol.TypeCalculation = "CPI" Then
                    If sol.Economic Then
                        EconomicOutPutDataCpi(CntEconomicOutPutDataCpi) = sol.myOutputData(0)
                        CntEconomicOutPutDataCpi += 1
                        cpiConfig.ProductLineID = sol.myOutputData(0).ProductLineID
                        cpiConfig.OpticID = sol.myOutputData(0).OpticID
                    End If
                    If sol.Efficient Then
                        EfficientOutPutDataCpi(CntEfficientOutPutDataCpi) = sol.myOutputData(0)
                        CntEfficientOutPutDataCpi += 1
                        cpiConfigEff.ProductLineID = sol.myOutputData(0).ProductLineID
                        cpiConfigEff.OpticID = sol.myOutputData(0).OpticID
                    End If
                End If

                If sol.TypeCalculation = "STANDARD" Then
                    If sol.Economic Then
                        EconomicOutPutDataCpiBasic(CntEconomicOutPutDataCpiBasic) = sol.myOutputData(0)
                        CntEconomicOutPutDataCpiBasic += 1
                        cpiBasicConfig.ProductLineID = sol.myOutputData(0).ProductLineID
                        cpiBasicConfig.OpticID = sol.myOutputData(0).OpticID
                    End If
                    If sol.Efficient Then
                        EfficientOutPutDataCpiBasic(CntEfficientOutPutDataCpiBasic) = sol.myOutputData(0)
                        CntEfficientOutPutDataCpiBasic += 1
                        cpiBasicConfigEff.ProductLineID = sol.myOutputData(0).ProductLineID
                        cpiBasicConfigEff.OpticID = sol.myOutputData(0).OpticID
                    End If
                End If
            Next
            ' Slots that no solution filled stay Nothing, because the arrays are sized from the
            ' bound and not from the counters.
            cloConfig.OutputData = EconomicOutPutDataClo
            cloConfigEff.OutputData = EfficientOutPutDataClo
            cpiConfig.OutputData = EconomicOutPutDataCpi
            cpiConfigEff.OutputData = EfficientOutPutDataCpi
            cpiBasicConfig.OutputData = EconomicOutPutDataCpiBasic
            cpiBasicConfigEff.OutputData = EfficientOutPutDataCpiBasic
            ' ComposeSunFiles runs only after both the profile and the map point are set. They are
            ' read from the items that follow the request, in the order the save writes them; the
            ' place is stored with its signs inverted.
            If saveRequest.OptmizerInput.Dimmeration Then
                Myprofiles(0) = fileObjects(1)
                MyMappoint = fileObjects(2)
                InvertiCoordinateMAC(True)
                ComposeSunFiles()
                mode = UsbPenProfiler.ConfigType.PROFILED_CLO
                setFirstTab = True
            End If
            ' A non-empty product code selects the insert-product panel and its input screen, and
            ' an empty one selects the find-product panel.
            If cloConfig.ProductCode <> "" Then
                cloPanelMode = CloParametersPanelMode.InsertProductMode
            Else
                cloPanelMode = CloParametersPanelMode.FindProductMode
            End If
            LoadCloConfiguration()
            ConfigModified = False
            If cloPanelMode = CloParametersPanelMode.InsertProductMode Then
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_PRODUCT_CODE_INPUT_PARAMS)
            Else
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS)
            End If
        Catch ex As UnmatchedDbVersionException
            configName.RestoreBckConfig()
            Beep()
        Finally
            ' Runs on every exit, including the early returns after a rejected file, so the label
            ' shows the current or restored name and modification stays disabled.
            LconfigName.Text = configName.ConfigName
            modificationEnabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Shows a hand cursor only while the form is enabled and the pointer lies strictly inside X 25
    ''' to 166 and Y 5 to 51, so X 24 is outside. The click handler below uses the same rectangle.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Not _enabled Then Return
        If (e.X > 24) And (e.X < 167) And (e.Y > 4) And (e.Y < 52) Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Arrow
        End If


    End Sub

    ''' <summary>
    ''' A click inside the same rectangle opens the fixed web address through the shell in the
    ''' default browser. A Win32Exception from the shell is shown in the current language.
    ''' </summary>
    Private Sub Form1_Click(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Not _enabled Then Return
        If (e.X > 24) And (e.X < 167) And (e.Y > 4) And (e.Y < 52) Then
            Try
                Process.Start("http://www.lighting-maker.example") ' browser che si apre automaticamente
            Catch x As System.ComponentModel.Win32Exception
                MessageBox.Show(x.Message, StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads a standard profile file without a key, where items 0 to 3 must be ProfileFile objects
    ''' and item 4 is the map point. Compatibility with the current pen drive is checked before any
    ''' shared state is touched, so a rejected file leaves Myprofiles and MyMappoint as they were.
    ''' </summary>
    Private Sub LoadStdProfileFile(ByVal filename As String)
        Try
            CoordinateInvertite = False
            fileObjects.Clear()
            LoadFile(filename, fileObjects, False, Nothing)
            Dim Vecchio As Boolean
            Vecchio = False
            ' With midnight mode off, the file counts as incompatible when any of the first three
            ' profiles starts with a negative duration, or the fourth starts with zero or more.
            If penDrive.MidnightModeEnabled = False Then
                If CType(fileObjects(0), ProfileFile).MinuteDuration(0) < 0 Then Vecchio = True
                If CType(fileObjects(1), ProfileFile).MinuteDuration(0) < 0 Then Vecchio = True
                If CType(fileObjects(2), ProfileFile).MinuteDuration(0) < 0 Then Vecchio = True
                If CType(fileObjects(3), ProfileFile).MinuteDuration(0) >= 0 Then Vecchio = True
            End If

            ' A rejected file shows the message and returns without restoring the config name. The
            ' Finally block still refreshes the label.
            If Vecchio Then
                Using Msg As New QuanorexMessageBox
                    With Msg
                        .Mode = QuanorexDialogMode.SimpleDialog
                        .Header = ""
                        .Msg = StrPenVersionNotCompatible(CurrentLanguage)
                        .ShowDialog()
                    End With
                End Using
                Exit Sub
            End If
            ' With CLO mode off, an interval with dimming value 0 in any of the four profiles
            ' rejects the file.
            If penDrive.CloModeEnabled = False Then
                For i As Integer = 0 To 3
                    Dim myProfile As ProfileFile = fileObjects(i)
                    ' Bit 7 of IntervalNum is masked off to get the interval count, so 133 (128 +
                    ' 5) and 5 both scan intervals 0 to 4.
                    For j As Integer = 0 To (myProfile.IntervalNum And Not (1 << 7)) - 1
                        If myProfile.DimmingValue(j) = 0 Then
                            Using Msg As New QuanorexMessageBox
                                With Msg
                                    .Mode = QuanorexDialogMode.SimpleDialog
                                    .Header = ""
                                    .Msg = StrPenVersionNotCompatible(CurrentLanguage)
                                    .ShowDialog()
                                End With
                            End Using
                            Exit Sub
                        End If
                    Next
                Next
            End If
            configName.ConfigName = System.IO.Path.GetFileNameWithoutExtension(filename)
            Myprofiles(0) = fileObjects(0)
            Myprofiles(1) = fileObjects(1)
            Myprofiles(2) = fileObjects(2)
            Myprofiles(3) = fileObjects(3)
            MyMappoint = fileObjects(4)
            ' Coordinates are inverted unless the file's creation time lies within the closed
            ' window between the two fixed constants. result1 below 0 means before the start and
            ' result2 above 0 means after the end, while files created inside the window are used
            ' as stored.
            Dim d1 As Date = System.IO.File.GetCreationTime(filename)
            Dim date1 As New Date(2015, 3, 23, 16, 55, 0)
            Dim result1 As Integer = Date.Compare(d1, date1)
            Dim date2 As New Date(2015, 3, 31, 1, 0, 0)
            Dim result2 As Integer = Date.Compare(d1, date2)
            If result1 < 0 Or result2 > 0 Then InvertiCoordinateMAC(True)
            ' ComposeSunFiles runs once all four profiles and the map point are set and any
            ' inversion has been applied.
            ComposeSunFiles()
            ConfigModified = False
            setFirstTab = True
            modificationEnabled = False
            PhaseGo(EnumPhase.PHASE_SHOW_MANAGEMENT)
        Catch ex As Exception
            Beep()
            MessageBox.Show(StrError(CurrentLanguage) & " - " & ex.Message.ToString, StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
            configName.RestoreBckConfig()
        Finally
            LconfigName.Text = configName.ConfigName
        End Try
    End Sub

    ''' <summary>
    ''' Reads the Evvanix value under the current user's software key, with "No" as the default. It
    ''' returns True only for exactly "Yes", compared case-sensitively. If the key itself is absent,
    ''' GetValue returns Nothing, which the null check turns into False.
    ''' </summary>
    Private Function CheckEvvanixReg() As Boolean
        Dim chk As String = Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\ralroTix", "Evvanix", "No")
        If Not String.IsNullOrEmpty(chk) Then
            If chk.Equals("Yes") Then
                Return True
            End If
        End If
        Return False
    End Function

End Class
