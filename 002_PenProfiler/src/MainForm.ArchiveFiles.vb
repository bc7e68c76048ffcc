#Region " Imports "

Imports ralroTix
Imports ralroTix.UsbPenProfiler
Imports System.Drawing
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Security
Imports System.Xml
Imports System.Diagnostics


#End Region

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region " Misc Methods "

	''' <summary>
	''' Compose config parameters passin the "CLO" parameters
	''' </summary>
	Private Sub ComposeCloData()
		' Builds six configurations from the same table values. Only the CPI flag differs: False
		' for cloConfig and cloConfigEff, True for the other four. The narrowing conversions throw
		' OverflowException on an out-of-range value (CByte takes 0 to 255, CSByte -128 to 127),
		' which stops the method with some new objects only partly filled.
		cloConfig = New CloConfiguration
		cpiConfig = New CloConfiguration
		cpiBasicConfig = New CloConfiguration

		cloConfigEff = New CloConfiguration
		cpiConfigEff = New CloConfiguration
		cpiBasicConfigEff = New CloConfiguration

		cloConfig.CPI = False
		cloConfig.Dimmeration = cloParamsTable.Dimmeration
		cloConfig.Flux = CUShort(cloParamsTable.SelectedFlux)
		cloConfig.HDay = CByte(cloParamsTable.SelectedHDay)
		cloConfig.LMF = cloParamsTable.SelectedLmf
		cloConfig.OpticID = cloParamsTable.SelectedOpticID
		cloConfig.TColor = cloParamsTable.SelectedTColor
		cloConfig.TAmb = CSByte(cloParamsTable.SelectedTamb)
		cloConfig.YearMax = CByte(cloParamsTable.SelectedYearMax)
		cloConfig.Enec = cloParamsTable.Enec
		cloConfig.Economic = cloParamsTable.Economic
		cloConfig.ProductLineID = cloParamsTable.SelectedProductLineID
		cloConfig.ProductCode = cloParamsTable.ProductCode
		cloConfig.ProjectName = cloParamsTable.ProjectName
		' Each configuration takes dbVersion as it stands at call time, and ManageUpdateDone
		' assigns it.
		cloConfig.DbVersion = dbVersion

		cpiConfig.CPI = True
		cpiConfig.Dimmeration = cloParamsTable.Dimmeration
		cpiConfig.Flux = CUShort(cloParamsTable.SelectedFlux)
		cpiConfig.HDay = CByte(cloParamsTable.SelectedHDay)
		cpiConfig.LMF = cloParamsTable.SelectedLmf
		cpiConfig.OpticID = cloParamsTable.SelectedOpticID
		cpiConfig.TColor = cloParamsTable.SelectedTColor
		cpiConfig.TAmb = CSByte(cloParamsTable.SelectedTamb)
		cpiConfig.YearMax = CByte(cloParamsTable.SelectedYearMax)
		cpiConfig.Enec = cloParamsTable.Enec
		cpiConfig.Economic = cloParamsTable.Economic
		cpiConfig.ProductLineID = cloParamsTable.SelectedProductLineID
		cpiConfig.ProductCode = cloParamsTable.ProductCode
		cpiConfig.ProjectName = cloParamsTable.ProjectName
		cpiConfig.DbVersion = dbVersion


		cpiBasicConfig.CPI = True ' only CPI param
		cpiBasicConfig.Dimmeration = cloParamsTable.Dimmeration
		cpiBasicConfig.Flux = CUShort(cloParamsTable.SelectedFlux)
		cpiBasicConfig.HDay = CByte(cloParamsTable.SelectedHDay)
		cpiBasicConfig.LMF = cloParamsTable.SelectedLmf
		cpiBasicConfig.OpticID = cloParamsTable.SelectedOpticID
		cpiBasicConfig.TColor = cloParamsTable.SelectedTColor
		cpiBasicConfig.TAmb = CSByte(cloParamsTable.SelectedTamb)
		cpiBasicConfig.YearMax = CByte(cloParamsTable.SelectedYearMax)
		cpiBasicConfig.Enec = cloParamsTable.Enec
		cpiBasicConfig.Economic = cloParamsTable.Economic
		cpiBasicConfig.ProductLineID = cloParamsTable.SelectedProductLineID
		cpiBasicConfig.ProductCode = cloParamsTable.ProductCode
		cpiBasicConfig.ProjectName = cloParamsTable.ProjectName
		cpiBasicConfig.DbVersion = dbVersion

		' The Eff set holds the same values in separate objects, so a later change to one set does
		' not reach the other.
		cloConfigEff.CPI = False
		cloConfigEff.Dimmeration = cloParamsTable.Dimmeration
		cloConfigEff.Flux = CUShort(cloParamsTable.SelectedFlux)
		cloConfigEff.HDay = CByte(cloParamsTable.SelectedHDay)
		cloConfigEff.LMF = cloParamsTable.SelectedLmf
		cloConfigEff.OpticID = cloParamsTable.SelectedOpticID
		cloConfigEff.TColor = cloParamsTable.SelectedTColor
		cloConfigEff.TAmb = CSByte(cloParamsTable.SelectedTamb)
		cloConfigEff.YearMax = CByte(cloParamsTable.SelectedYearMax)
		cloConfigEff.Enec = cloParamsTable.Enec
		cloConfigEff.Economic = cloParamsTable.Economic
		cloConfigEff.ProductLineID = cloParamsTable.SelectedProductLineID
		cloConfigEff.ProductCode = cloParamsTable.ProductCode
		cloConfigEff.ProjectName = cloParamsTable.ProjectName
		cloConfigEff.DbVersion = dbVersion

		cpiConfigEff.CPI = True
		cpiConfigEff.Dimmeration = cloParamsTable.Dimmeration
		cpiConfigEff.Flux = CUShort(cloParamsTable.SelectedFlux)
		cpiConfigEff.HDay = CByte(cloParamsTable.SelectedHDay)
		cpiConfigEff.LMF = cloParamsTable.SelectedLmf
		cpiConfigEff.OpticID = cloParamsTable.SelectedOpticID
		cpiConfigEff.TColor = cloParamsTable.SelectedTColor
		cpiConfigEff.TAmb = CSByte(cloParamsTable.SelectedTamb)
		cpiConfigEff.YearMax = CByte(cloParamsTable.SelectedYearMax)
		cpiConfigEff.Enec = cloParamsTable.Enec
		cpiConfigEff.Economic = cloParamsTable.Economic
		cpiConfigEff.ProductLineID = cloParamsTable.SelectedProductLineID
		cpiConfigEff.ProductCode = cloParamsTable.ProductCode
		cpiConfigEff.ProjectName = cloParamsTable.ProjectName
		cpiConfigEff.DbVersion = dbVersion


		cpiBasicConfigEff.CPI = True ' only CPI param
		cpiBasicConfigEff.Dimmeration = cloParamsTable.Dimmeration
		cpiBasicConfigEff.Flux = CUShort(cloParamsTable.SelectedFlux)
		cpiBasicConfigEff.HDay = CByte(cloParamsTable.SelectedHDay)
		cpiBasicConfigEff.LMF = cloParamsTable.SelectedLmf
		cpiBasicConfigEff.OpticID = cloParamsTable.SelectedOpticID
		cpiBasicConfigEff.TColor = cloParamsTable.SelectedTColor
		cpiBasicConfigEff.TAmb = CSByte(cloParamsTable.SelectedTamb)
		cpiBasicConfigEff.YearMax = CByte(cloParamsTable.SelectedYearMax)
		cpiBasicConfigEff.Enec = cloParamsTable.Enec
		cpiBasicConfigEff.Economic = cloParamsTable.Economic
		cpiBasicConfigEff.ProductLineID = cloParamsTable.SelectedProductLineID
		cpiBasicConfigEff.ProductCode = cloParamsTable.ProductCode
		cpiBasicConfigEff.ProjectName = cloParamsTable.ProjectName
		cpiBasicConfigEff.DbVersion = dbVersion
	End Sub

	''' <summary>
	''' Gets the font with the highest size
	''' </summary>
	Public Shared Function GetAppropriateFont(ByVal minFontSize As Single, ByVal maxFontSize As Single, ByVal layoutSize As Size,
											  ByVal s As String, ByVal f As Font, ByRef extent As SizeF) As Font

		' When the bounds are equal the font is rebuilt at that one size and, after measuring,
		' returned without scaling.
		If maxFontSize = minFontSize Then
			f = New Font(f.FontFamily, minFontSize, f.Style)
		End If

		Dim guessedSize As Single
		Dim proportion As Single
		' A temporary control supplies a Graphics for measuring, and both are disposed at once;
		' extent is set here even when the method returns early below.
		Using c As New Control
			Using g As Graphics = c.CreateGraphics()
				extent = g.MeasureString(s, f)
			End Using
		End Using

		' A maximum at or below the minimum skips scaling, so a maximum strictly below it returns
		' f at its original size.
		If maxFontSize <= minFontSize Then Return f

		' Scales by the tighter of the two ratios so the text fits both ways: with f at 10, extent
		' 100 by 20 and a layout of 300 by 40, height gives 2 and width gives 3, so 2 is taken and
		' the guess is 20.
		Dim proportionH As Single = layoutSize.Height / extent.Height
		Dim proportionW As Single = layoutSize.Width / extent.Width

		proportion = If(proportionH < proportionW, proportionH, proportionW)
		guessedSize = f.Size * proportion

		' The guess is clamped to the range from minFontSize to maxFontSize; in the example above,
		' a maximum of 16 would cap it at 16.
		If guessedSize < minFontSize Then
			guessedSize = minFontSize
		ElseIf guessedSize > maxFontSize Then
			guessedSize = maxFontSize
		End If
		f = New Font(f.FontFamily, guessedSize, f.Style)
		' The final extent comes from TextRenderer, not Graphics.MeasureString, so it can differ a
		' little from the measurement used for the ratio.
		extent = TextRenderer.MeasureText(s, f)
		Return f
	End Function


	''' <summary>
	''' Function used to determine the index of element to select in array whwn lang if chnaged
	''' </summary>
	Public Shared Function FindElementIndex(Of T)(ByVal o As T, ByVal vec As T()) As Integer
		' Linear search that returns the first index whose element Equals o, or -1 when none does
		' or vec is empty; a Nothing element reached before a match makes Equals throw.
		For i As Integer = 0 To vec.Length - 1
			If vec(i).Equals(o) Then
				Return i
			End If
		Next
		Return -1
	End Function

#End Region

#Region " Event handlers "

	''' <summary>
	''' When form is closing, hide the form so that tray icon is
	''' removed immediately if application is closing. This is because
	''' the window itself will not be closed until all managed and unmanaged
	''' objects have been released. Releasing all these objects can
	''' take a few seconds.
	''' </summary>
	Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
		' Hiding first takes the window off screen at once. The two caught exception types are
		' swallowed, and Finally runs the base OnClosed for any other exception too.
		Try
			Visible = False
		Catch ex As UnauthorizedAccessException

		Catch ex As IOException

		Finally
			MyBase.OnClosed(e)
		End Try
	End Sub

	''' <summary>
	''' Event handler for completion of a manual update check
	''' </summary>
	Private Sub Handler_QuanorexUpdatemanagerDone(ByVal sender As Object, ByVal e As EventArgs) Handles updateManager.UpdateDone
		' UpdateDone may arrive on a worker thread, so the work goes through ManageUpdateDone's
		' thread check.
		ManageUpdateDone()
	End Sub

	Private Sub ManageUpdateDone()
		' InvokeRequired required compares the thread ID of the
		' calling thread to the thread ID of the creating thread.
		' If these threads are different, it returns true.
		If Me.InvokeRequired Then
			' BeginInvoke queues this same method on the UI thread and returns at once, and the
			' queued call then takes the Else branch.
			Dim d As New ManageUpdateDoneCallback(AddressOf ManageUpdateDone)
			Me.BeginInvoke(d)
		Else
			' On the UI thread: with a connected pen the CLO button follows the pen's
			' CloModeEnabled flag, and without one it is simply enabled. The window is then
			' re-enabled and the flow moves to the selection form.
			dbVersion = New Version("2.3")
			If Me.penDrive.Status = UsbPenProfiler.ConnectionStatus.Connected Then
				Me.EnableCloModeButton(Me.penDrive.CloModeEnabled)
			Else
				Me.EnableCloModeButton(True)
			End If

			EnableCurrentWindow(True)
			UpdateStatus(LanguageStrings.EnumStatus.ST_LANGUAGE_CHOICE)
			PhaseGo(EnumPhase.PHASE_SHOW_SELECTION_FORM)
		End If
	End Sub

	''' <summary>
	''' Function used to Enable/Disable the Initial view of language choice
	''' </summary>
	Private Sub EnableInitialLanguageView(ByVal val As Boolean)
		' The three buttons always share one enabled state.
		Me.cmdMin.Enabled = val
		Me.cmdQuit.Enabled = val
		Me.LordalorHelp1.Enabled = val
	End Sub

	''' <summary>
	''' Dispose components when form dispose
	''' </summary>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			' Managed members are released only when disposing is True, and the base Dispose runs
			' in every case.
			If disposing Then
				If Not (Me.components Is Nothing) Then
					components.Dispose()
				End If
				If Not offScreenBmp Is Nothing Then
					offScreenBmp.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	Private Sub SaveFile(ByVal filename As String, ByVal obj As Object)
		' CLO and standard files go to different folders. The name is joined by plain
		' concatenation, so the path constant must end with a separator.
		Dim Path As String = If(IsCloMode(), CLO_SAVING_PATH, STD_SAVING_PATH)
		' Drawing on the panel stays suspended for the whole save and is resumed in Finally, even
		' when an error is reported.
		NativeMethods.SuspendDrawing(Me.toolStripPanel)
		Try
			Cursor = Cursors.WaitCursor
			If Not Directory.Exists(Path) Then
				Directory.CreateDirectory(Path)
			End If

			Dim fpath As String = Path & filename & CONF_EXT

			' Standard profiles are written as SOAP with a File streaming context, and
			' FileMode.Create overwrites any file of the same name.
			If mode = ralroTix.UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
				Using myStream As New FileStream(fpath, FileMode.Create)
					Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.File)
					Dim formatter As New SoapFormatter(Nothing, sc)
					formatter.Serialize(myStream, obj)
				End Using
			Else
				' Other modes are encrypted with the form's key only in CLO mode; otherwise no
				' file is written here.
				If IsCloMode() Then
					Encryptor.EncryptFile(fpath, obj, Me.key)
				End If
			End If
			' Reached only when no exception was raised, so a failed save leaves the modified flag
			' set.
			ConfigModified = False

		Catch ioex As IOException
			' I/O and argument errors are shown to the user and the configuration name is rolled
			' back to its backup; other exception types propagate after Finally runs.
			MessageBox.Show(ioex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
			configName.RestoreBckConfig()
		Catch ex As ArgumentException
			MessageBox.Show(ex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
			configName.RestoreBckConfig()
		Finally
			Cursor = Cursors.Arrow
			NativeMethods.ResumeDrawing(toolStripPanel)
		End Try
	End Sub


	''' <summary>
	''' Tries to decrypt filename with key. On success obj receives the result and True is returned.
	''' On any of the six caught exception types obj keeps its previous value and False is returned,
	''' and other exceptions propagate.
	''' </summary>
	Public Function CheckEncryptedFile(ByVal filename As String, ByRef obj As Object, Optional ByVal encrypted As Boolean = False,
									   Optional ByVal key As Byte() = Nothing) As Boolean
		Dim tempFile As String = Nothing
		Try
			obj = Encryptor.DecryptFile(filename, key)
			Return True
		Catch ex As ArgumentException

			Return False
		Catch ex As XmlException

			Return False
		Catch ex As UnauthorizedAccessException

			Return False
		Catch ex As IOException

			Return False
		Catch ex As SecurityException
			Return False

		Catch ex As Runtime.Serialization.SerializationException

			Return False
		Finally
			If Not tempFile Is Nothing Then
				If File.Exists(tempFile) Then
					File.Delete(tempFile)
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' Function used to load configuration from file
	''' </summary>
	Private Shared Sub LoadFile(ByVal filename As String, ByRef obj As Object, Optional ByVal encrypted As Boolean = False,
								Optional ByVal key As Byte() = Nothing)
		' The decryption branch needs both the encrypted flag and a key, so a flag without a key
		' falls through to the SOAP path.
		Dim tempfile As String = Nothing
		Try
			If encrypted And Not key Is Nothing Then
				obj = Encryptor.DecryptFile(filename, key)
			Else
				' not encrypted
				tempfile = Path.GetTempFileName()
				Dim sc As New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.File)
				Dim formatter As New SoapFormatter(Nothing, sc)
				Using sr As StreamReader = New StreamReader(filename)
					Using sw As StreamWriter = New StreamWriter(tempfile, False)
						sw.Write(Regex.Replace(sr.ReadToEnd, "PenProfiler%2C%20Version%3", "C.L.O.%20Optimizer%20-%20Profiler%2C%20Version%3"))
					End Using
				End Using
				Using myStream As New FileStream(tempfile, FileMode.Open)
					obj = formatter.Deserialize(myStream)
				End Using
			End If

		Catch ex As ArgumentException

			' Caught exceptions are rethrown unchanged to the caller, and Finally deletes the temp
			' file in every case.
			Throw
		Catch ex As XmlException
			Throw
		Catch ex As UnauthorizedAccessException
			Throw
		Catch ex As IOException

			Throw
		Catch ex As SecurityException
			Throw

		Catch ex As Runtime.Serialization.SerializationException

			Throw
		Finally
			If Not tempfile Is Nothing Then
				If File.Exists(tempfile) Then
					File.Delete(tempfile)
				End If
			End If
		End Try

	End Sub

	Private Sub TOffset_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toffset.TextChanged, _
											  Tlong_minutes.TextChanged, Tlong_degree.TextChanged, Tlat_minutes.TextChanged, Tlat_degree.TextChanged
		' Any edit to the UTC offset or to the latitude and longitude fields marks the
		' configuration unsaved.
		ConfigModified = True
	End Sub

	Private Sub CmdArchivio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArchivio.Click
		' Standard mode opens the import phase, CLO mode composes the standard data before showing
		' the CLO results, and any other mode does nothing.
		If mode = ralroTix.UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
			PhaseGo(EnumPhase.PHASE_IMPORT_CONFIGURATION)
		Else
			If IsCloMode() Then
				ComposeStandardData()
				PhaseGo(EnumPhase.PHASE_SHOW_CLO_RESULTS)

			End If
		End If
	End Sub

	''' <summary>
	''' Pupulate the datagridview with the file saved
	''' </summary>
	Private Sub PopolateGrid(ByVal Tipo As String, ByVal p As String, ByVal d As DataGridView, Optional ByVal encrypted As Boolean = False)
		' The folder is created when missing, so a first run lists an empty grid instead of
		' failing.
		If Not Directory.Exists(p) Then
			Directory.CreateDirectory(p)
		End If
		For Each f As String In Directory.GetFiles(p)

			' Only files whose extension matches CONF_EXT are loaded; all others are skipped
			' silently.
			If Path.GetExtension(f) = CONF_EXT Then
				Try

					If Not fileObjects Is Nothing Then
						fileObjects.Clear()
					End If
					LoadFile(f, fileObjects, encrypted, key)

					' c starts from Init's defaults. The type string chooses which element holds
					' the file's AdditionalInfo: 100 for the first type, whose first element also
					' supplies city and address; 5 for Standard; and 0 for any other string.
					Dim c As AdditionalInfo = New AdditionalInfo
					c.Init()
					Dim index As Integer
					If Tipo = "Streetware" Then
						Dim saveConfig As OptmizerSaveConfigRequest = DirectCast(fileObjects(0), OptmizerSaveConfigRequest)
						c.City = saveConfig.OptmizerInput.ProjectName
						c.Address = saveConfig.OptmizerInput.Indirizzo
						index = 100
					ElseIf Tipo = "Standard" Then
						index = 5
					End If
					' The element is used only when the list is long enough: a Standard file with
					' 6 objects has index 5 and is read, while one with 5 keeps the defaults. A
					' taken element replaces c entirely, including any city and address set above.
					If fileObjects.Count() > index Then
						c = CType(fileObjects(index), AdditionalInfo)
					End If

					' One row per file: name without extension, type, city, address and note.
					d.Rows.Add(Path.GetFileNameWithoutExtension(f), Tipo, c.City, c.Address, c.Note)

				Catch ex As XmlException
					' Each failing file gets its own error dialog, and the loop goes on with the
					' next file.
					Using msgBox As New QuanorexMessageBox()
						msgBox.Mode = QuanorexDialogMode.SimpleDialog
						msgBox.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
						msgBox.Msg = ex.Message
						msgBox.MyShowDialog(Me)

					End Using
				Catch ex As UnauthorizedAccessException
					Using msgBox As New QuanorexMessageBox()
						msgBox.Mode = QuanorexDialogMode.SimpleDialog
						msgBox.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
						msgBox.Msg = ex.Message
						msgBox.MyShowDialog(Me)

					End Using
				Catch ex As IOException
					Using msgBox As New QuanorexMessageBox()
						msgBox.Mode = QuanorexDialogMode.SimpleDialog
						msgBox.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
						msgBox.Msg = ex.Message
						msgBox.MyShowDialog(Me)

					End Using
				Catch ex As SecurityException
					Using msgBox As New QuanorexMessageBox()
						msgBox.Mode = QuanorexDialogMode.SimpleDialog
						msgBox.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
						msgBox.Msg = ex.Message
						msgBox.MyShowDialog(Me)

					End Using
				Catch ex As Runtime.Serialization.SerializationException
					' Takes the name after the last backslash and drops its last four characters:
					' for C:\cfg\a1.xyz, LastIndexOf gives 6 and the length is 13, so Substring(7,
					' 2) returns a1.
					Dim n = f.Substring(f.LastIndexOf("\") + 1, f.Length - 1 - f.LastIndexOf("\") - 4)
					Using msgBox As New QuanorexMessageBox()
						msgBox.Mode = QuanorexDialogMode.SimpleDialog
						msgBox.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
						msgBox.Msg = "File " + n + " not supported"
						msgBox.MyShowDialog(Me)

					End Using
				Catch ex As ArgumentException
					Dim n = f.Substring(f.LastIndexOf("\") + 1, f.Length - 1 - f.LastIndexOf("\") - 4)
					Using msgBox As New QuanorexMessageBox()
						msgBox.Mode = QuanorexDialogMode.SimpleDialog
						msgBox.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
						msgBox.Msg = "File " + n + " not supported"
						msgBox.MyShowDialog(Me)

					End Using

				End Try

			End If
		Next
	End Sub

	Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
		Dim url As String = "http://www.mapsofworld.com/lat_long/index.html"

		' Process.Start with a URL string hands it to the shell, which opens it in the default
		' browser.
		System.Diagnostics.Process.Start(url)

	End Sub

	Private Sub LprogId_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LprogId.MouseDown

		' Releasing capture and then sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat
		' the press as one on the title bar, so dragging the label moves the whole form.
		NativeMethods.ReleaseCapture()

		Dim result As Integer = NativeMethods.SendMessage( _
		CInt(Me.Handle), NativeMethods.WM_NCLBUTTONDOWN, _
		NativeMethods.NonClientHitTest.HTCAPTION, _
		0)

	End Sub

	Private Sub cmdCity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCity.Click
		' The dialog loads its coordinate files before it is shown, and the fields are copied only
		' when it closes with OK.
		Dim f As New FormCoordinate(COORDINATES_PATH)

		f.LoadFiles()

		If f.ShowDialog() = DialogResult.OK Then

			Tlat_degree.Value = f.latdegree
			Tlat_minutes.Value = f.latseconds
			Tlong_degree.Value = f.longdegree
			Tlong_minutes.Value = f.longseconds
			Toffset.Value = f.UTCvalue
		End If
	End Sub

	Private Sub SaveConfigButton_TextChanged(sender As System.Object, e As System.EventArgs) Handles saveConfigButton.TextChanged
		' Keeps the button right-aligned in its parent with 1 pixel to spare after its text, and
		' so possibly its width, changes: a parent width of 200 and a button width of 80 give X =
		' 119.
		saveConfigButton.Location = New Point(saveConfigButton.Parent.Width - 1 - (saveConfigButton.Width), saveConfigButton.Location.Y)
	End Sub

	Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
		' Closing runs OnClosed above, which hides the window before the base handling.
		Me.Close()
	End Sub

	Private Sub cmdMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMin.Click
		' Remembers the visible page so Form1_Resize can show it again. If several pages are
		' visible, the last check, TabPage4, wins.
		If TabPage1.Visible Then
			saved_alphapanel = TabPage1
		End If
		If TabPage2.Visible Then
			saved_alphapanel = TabPage2
		End If
		If TabPage3.Visible Then
			saved_alphapanel = TabPage3
		End If

		If TabPage4.Visible Then
			saved_alphapanel = TabPage4
		End If

		' The ribbon panels are hidden before the window is minimized.
		RibbonPanelsNotVisibles()

		Me.WindowState = FormWindowState.Minimized

	End Sub

	Private Sub LordalorHelp1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LordalorHelp1.Click
		Try
			' The manual path is relative to the current working directory, which need not be the
			' program's folder. A missing file, or no program to open it, is reported in a dialog.
			System.Diagnostics.Process.Start(Environment.CurrentDirectory + "\Manual\ManualStreetwareUSB.pdf")
		Catch ex As System.ComponentModel.Win32Exception
			MessageBox.Show(ex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
		Catch ex As System.IO.FileNotFoundException
			MessageBox.Show(ex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

		' Only a return to Normal restores the page remembered by cmdMin_Click; Maximized does
		' not.
		If WindowState = FormWindowState.Normal Then

			If saved_alphapanel IsNot Nothing Then
				saved_alphapanel.Visible = True
			End If
		End If


	End Sub

#End Region


#Region " Subs and Functions "

	Private Sub ManageProfileTabSwitch(ByVal index As Integer)
		' Drawing stays suspended while the page is swapped, and both early returns resume it
		' first so the panel is not left frozen.
		NativeMethods.SuspendDrawing(toolStripPanel)
		' Checked, the page comes from the second set at index + 5, so index 2 gives tabPages(7);
		' unchecked, it is tabPages(index). The method returns early, without marking the
		' configuration modified, when the current page is already TabPage1b (checked) or TabPage1
		' (unchecked).
		If midnightCheckBoxes(index).Checked Then
			If _currTabPage(index) Is TabPage1b Then
				NativeMethods.ResumeDrawing(toolStripPanel)
				Return
			End If
			_currTabPage(index) = tabPages(index + 5)

		Else
			If _currTabPage(index) Is TabPage1 Then
				NativeMethods.ResumeDrawing(toolStripPanel)
				Return
			End If
			_currTabPage(index) = tabPages(index)
		End If
		ConfigModified = True
		SelectProfileTab(index)
		NativeMethods.ResumeDrawing(toolStripPanel)


	End Sub

	Private Sub Handler_ToolStripPanelPaintBackground(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles toolStripPanel.Paint
		' The panel background is filled with the fixed red color, and Using disposes the brush
		' after each paint.
		Using brush As SolidBrush = New SolidBrush(quanorexRedColor)
			e.Graphics.FillRectangle(brush, toolStripPanel.DisplayRectangle)
		End Using

	End Sub
#End Region

End Class
