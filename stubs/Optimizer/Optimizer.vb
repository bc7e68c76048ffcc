' Stands in for the maker's online CLO optimizer. That server takes a project's lighting
' parameters and returns the configuration file the program imports in CLO mode ("Import a new
' configuration", MainForm.ConfigLoading.vb CloMenuFileButton_Click -> LoadCloConfigFileDlg). This program
' writes such a file from the parameters given on its command line, in the program's own format:
' the program's Encryptor with the program's key over a BinaryFormatter ArrayList whose item 0 is
' an OptmizerSaveConfigRequest (the OptmizerRequest and the Solution array), followed, with
' dimming, by the profile, the location and the AdditionalInfo, as the program itself saves a CLO
' configuration (MainForm.PhaseTimer.vb, MainForm.ArchiveFiles.vb SaveFile).
'
' The figures come from plain formulae, per product line and per kind (economic, efficient), each
' kind with its own efficacy eta (lm/W); P_full is the line's full power (W):
'   maintenance factor at the end of year y:  MF(y) = 1 - (1 - LMF) * min(y, MFyears) / MFyears
'   STANDARD: P = P_full every year
'   CPI:      P = min(P_full, flux / (eta * MF(years)))   (constant, sized for the end of life)
'   CLO:      P(y) = min(P_full, flux / (eta * MF(y)))    (the current rises as MF falls)
'   yearly consumption (kWh) = P * hours/day * 365 / 1000; the solution's consumption is the
'   sum over the years, its NoCloConsumption that of STANDARD, its saving (%) and its CO2 saving
'   (kg) = (STANDARD - own) * KCO2; the mains current (mA) = P / (voltage * pf) * 1000.
Imports System.Globalization
Imports System.IO
Imports PenProfiler
Imports ralroTix

Module Optimizer

    ' The program's key (MainForm's Sub New), DES key and IV of its Encryptor.
    Const PROGRAM_KEY As String = "PenProf1"

    Private Class LineArg
        Public Id As UShort
        Public Name As String
        Public EfficacyEco As Double
        Public EfficacyEff As Double
        Public FullPower As Double
    End Class

    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Private Const USAGE As String =
"Usage: mono Optimizer.exe --out FILE.xml --project NAME [--address TEXT]" & vbLf &
"         --line ID-NAME --efficacy ECO/EFF --power W   (once per product line, two or more allowed)" & vbLf &
"         [--code PRODUCTCODE] --flux LM --tcolor K --tamb C --hours H --years N --lmf F" & vbLf &
"         [--mf-years N (default --years)] [--kco2 KG_PER_KWH (0.53)] [--voltage V (230)] [--pf F (0.95)]" & vbLf &
"         [--optic ID (1)] [--optic-desc TEXT] [--db-version 2.3] [--lang en]" & vbLf &
"         [--dimming yes|no (no)] with yes: --profile MIN:PCT,...,PCT --lat DD:MM(N|S) --lon DDD:MM(E|W)" & vbLf &
"         --utc HOURS [--note TEXT]"

    Function Main(ByVal args As String()) As Integer
        Try
            Run(args)
            Return 0
        Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is FormatException
            Console.Error.WriteLine("Optimizer: " & ex.Message)
            Console.Error.WriteLine(USAGE)
            Return 2
        End Try
    End Function

    Private Sub Run(ByVal args As String())
        Dim opt As New Dictionary(Of String, String)
        Dim lines As New List(Of LineArg)
        Dim i As Integer = 0
        While i < args.Length
            Dim k As String = args(i)
            If Not k.StartsWith("--") OrElse i + 1 >= args.Length Then Throw New ArgumentException("expected --option value at '" & k & "'")
            Dim v As String = args(i + 1)
            Select Case k
                Case "--line"
                    Dim p As Integer = v.IndexOf("-"c)
                    If p <= 0 Then Throw New ArgumentException("--line must read ID-NAME: " & v)
                    lines.Add(New LineArg With {.Id = UShort.Parse(v.Substring(0, p), Inv), .Name = v.Substring(p + 1)})
                Case "--efficacy", "--power"
                    If lines.Count = 0 Then Throw New ArgumentException(k & " must follow a --line")
                    If k = "--power" Then
                        lines(lines.Count - 1).FullPower = Num(v, k)
                    Else
                        Dim e As String() = v.Split("/"c)
                        If e.Length <> 2 Then Throw New ArgumentException("--efficacy must read ECO/EFF: " & v)
                        lines(lines.Count - 1).EfficacyEco = Num(e(0), k)
                        lines(lines.Count - 1).EfficacyEff = Num(e(1), k)
                    End If
                Case Else
                    opt(k) = v
            End Select
            i += 2
        End While
        If lines.Count = 0 Then Throw New ArgumentException("at least one --line is needed")
        For Each l As LineArg In lines
            If l.EfficacyEco <= 0 OrElse l.EfficacyEff <= 0 OrElse l.FullPower <= 0 Then
                Throw New ArgumentException("line " & l.Id & " needs --efficacy and --power above zero")
            End If
        Next

        Dim outFile As String = Need(opt, "--out")
        Dim flux As Double = Num(Need(opt, "--flux"), "--flux")
        Dim hours As Double = Num(Need(opt, "--hours"), "--hours")
        Dim years As Integer = CInt(Num(Need(opt, "--years"), "--years"))
        Dim lmf As Double = Num(Need(opt, "--lmf"), "--lmf")
        Dim mfYears As Double = Num(ArgOrDefault(opt, "--mf-years", years.ToString(Inv)), "--mf-years")
        Dim kco2 As Double = Num(ArgOrDefault(opt, "--kco2", "0.53"), "--kco2")
        Dim voltage As Double = Num(ArgOrDefault(opt, "--voltage", "230"), "--voltage")
        Dim pf As Double = Num(ArgOrDefault(opt, "--pf", "0.95"), "--pf")
        Dim dimming As Boolean = ArgOrDefault(opt, "--dimming", "no").ToLowerInvariant() = "yes"
        If years < 1 OrElse years > CloOutData.ABSOLUTE_MAX_YEARS Then Throw New ArgumentException("--years must be 1 to " & CloOutData.ABSOLUTE_MAX_YEARS)
        If lmf <= 0 OrElse lmf > 1 Then Throw New ArgumentException("--lmf must be above 0 and at most 1")
        If hours <= 0 OrElse hours > 24 Then Throw New ArgumentException("--hours must be above 0 and at most 24")
        If mfYears <= 0 OrElse voltage <= 0 OrElse pf <= 0 OrElse flux <= 0 Then Throw New ArgumentException("--flux, --mf-years, --voltage and --pf must be above zero")

        Dim req As New OptmizerRequest
        req.ProjectName = Need(opt, "--project")
        req.Indirizzo = ArgOrDefault(opt, "--address", "")
        req.ProductCode = ArgOrDefault(opt, "--code", "")
        req.Flux = CUShort(flux)
        req.TColor = CInt(Num(Need(opt, "--tcolor"), "--tcolor"))
        req.TAmb = CSByte(Num(Need(opt, "--tamb"), "--tamb"))
        req.HDay = CByte(hours)
        req.YearMax = CByte(years)
        req.LMF = lmf
        req.ByteLMF = CByte(Math.Round(lmf * 100))
        req.LLMF = CloConfiguration.LLMF_VALUE
        req.ByteLLMF = CByte(Math.Round(req.LLMF * 100))
        req.LSF = CloConfiguration.LSF_VALUE
        req.ByteLSF = CByte(Math.Round(req.LSF * 100))
        req.MF = req.LLMF * req.LSF * lmf
        req.MF_Anni = CInt(mfYears)
        req.c02Constant = kco2
        req.Enec = CInt(voltage)
        req.Dimmeration = dimming
        req.OpticID = ArgOrDefault(opt, "--optic", "1")
        If opt.ContainsKey("--optic-desc") Then req.OpticDesc = opt("--optic-desc")
        req.dbVersion = New Version(ArgOrDefault(opt, "--db-version", "2.3"))
        req.IDLang = ArgOrDefault(opt, "--lang", "en")
        req.LedLifeTime = CInt(hours * 365 * years)
        req.Economic = True
        req.type_alg = "CLO"
        req.AlgRiferimento = "STANDARD"
        Dim lineTexts As New List(Of String)
        For Each l As LineArg In lines
            lineTexts.Add(l.Id.ToString(Inv) & "-" & l.Name)
        Next
        req.Lines = lineTexts.ToArray()
        req.ProductLines = lineTexts.ToArray()
        req.LineName = lines(0).Name
        req.FluxStandard = flux
        req.AvgPowerStandard = lines(0).FullPower

        ' Per line: STANDARD, CPI and CLO, each economic then efficient.
        Dim solutions As New List(Of OptmizerSolution)
        For Each l As LineArg In lines
            For Each economic As Boolean In {True, False}
                Dim eta As Double = If(economic, l.EfficacyEco, l.EfficacyEff)
                Dim std As OptmizerSolution = Solve("STANDARD", l, economic, eta, Nothing, req, hours, years, lmf, mfYears, kco2, voltage, pf)
                solutions.Add(Solve("CLO", l, economic, eta, std, req, hours, years, lmf, mfYears, kco2, voltage, pf))
                solutions.Add(Solve("CPI", l, economic, eta, std, req, hours, years, lmf, mfYears, kco2, voltage, pf))
                solutions.Add(std)
            Next
        Next

        Dim save As New OptmizerSaveConfigRequest
        save.OptmizerInput = req
        save.Solution = solutions.ToArray()
        ' 0: one result per group (one line); otherwise several, six solutions per line.
        save.TipoSave = If(lines.Count = 1, 0, 1)
        Dim items As New ArrayList
        items.Add(save)
        If dimming Then
            req.myProfileFile = ParseProfile(Need(opt, "--profile"))
            req.MyMappoint = ParsePlace(Need(opt, "--lat"), Need(opt, "--lon"), Need(opt, "--utc"))
            Dim info As New AdditionalInfo
            info.Init()
            info.City = req.ProjectName
            info.Address = req.Indirizzo
            info.Note = ArgOrDefault(opt, "--note", "")
            items.Add(req.myProfileFile)
            ' The place item as the program saves it after the dimming editor's Ok: longitude and
            ' offset inverted (InvertiCoordinateMAC), the form MappointFile.Rome() stores.
            Dim stored As MappointFile = ParsePlace(Need(opt, "--lat"), Need(opt, "--lon"), Need(opt, "--utc"))
            stored.LongitudeDegree = -stored.LongitudeDegree
            stored.OffsetToUTC = -stored.OffsetToUTC
            items.Add(stored)
            items.Add(info)
        End If

        Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(outFile))
        If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
        Encryptor.EncryptFile(outFile, items, Text.Encoding.ASCII.GetBytes(ArgOrDefault(opt, "--key", PROGRAM_KEY)))

        Console.WriteLine("{0}: project '{1}', {2} line(s), {3} solutions, dimming {4}", outFile, req.ProjectName, lines.Count, solutions.Count, If(dimming, "yes", "no"))
        For Each s As OptmizerSolution In solutions
            Console.WriteLine("  {0,-8} {1,-9} line {2,5} {3,-12} avg {4,3} W  {5,6} kWh  saving {6,6:0.00}%  CO2 {7,5} kg",
                              s.TypeCalculation, If(s.Economic, "economic", "efficient"), s.ProductLineID, s.ralroTixProductCode,
                              s.AvgPower, s.CloConsumption, s.Saving, s.CloSaving)
        Next
    End Sub

    ''' <summary>One solution of one kind; std is Nothing for STANDARD itself.</summary>
    Private Function Solve(ByVal type As String, ByVal l As LineArg, ByVal economic As Boolean, ByVal eta As Double,
                           ByVal std As OptmizerSolution, ByVal req As OptmizerRequest, ByVal hours As Double, ByVal years As Integer,
                           ByVal lmf As Double, ByVal mfYears As Double, ByVal kco2 As Double, ByVal voltage As Double,
                           ByVal pf As Double) As OptmizerSolution
        Dim yearHours As Integer = CInt(Math.Round(hours * 365))
        Dim data As New CloOutData
        Dim sumPower, sumConsumption As Double
        For y As Integer = 1 To years
            Dim mf As Double = 1 - (1 - lmf) * Math.Min(y, mfYears) / mfYears
            Dim p As Double
            Select Case type
                Case "STANDARD" : p = l.FullPower
                Case "CPI" : p = Math.Min(l.FullPower, req.Flux / (eta * (1 - (1 - lmf) * Math.Min(years, mfYears) / mfYears)))
                Case Else : p = Math.Min(l.FullPower, req.Flux / (eta * mf))
            End Select
            Dim yd As New CloYearData
            yd.Current = CUShort(Math.Round(p / (voltage * pf) * 1000))
            yd.Temperature = req.TAmb
            yd.KFlux = mf
            yd.YearHours = yearHours
            yd.Power = p
            yd.SystemEfficiency = eta
            yd.SupplyPower = p
            yd.SupplyEfficiency = 1.0
            yd.NetworkPower = p
            yd.Consumption = p * yearHours / 1000.0
            sumPower += p
            sumConsumption += yd.Consumption
            yd.SumPower = sumPower
            yd.SumConsumption = sumConsumption
            data.YearData(y - 1) = yd
        Next
        If sumPower / years > Byte.MaxValue OrElse sumConsumption > UShort.MaxValue Then
            Throw New ArgumentException(String.Format(Inv, "line {0}: {1:0} W average or {2:0} kWh exceed the file's fields (255 W, 65535 kWh)", l.Id, sumPower / years, sumConsumption))
        End If
        Dim lid As String = l.Id.ToString("000", Inv)
        Dim sol As New OptmizerSolution
        sol.TypeCalculation = type
        sol.Economic = economic
        sol.Efficient = Not economic
        sol.ProductLineID = l.Id
        sol.LineName = l.Name
        sol.OpticID = CByte(req.OpticID)
        sol.IDLang = req.IDLang
        sol.KC02 = kco2
        sol.StdFlux = req.Flux
        sol.StdAvgPower = l.FullPower
        sol.AvgPower = CByte(Math.Round(sumPower / years))
        sol.CloConsumption = CUShort(Math.Round(sumConsumption))
        sol.RealCloConsumption = sumConsumption
        sol.AlgRiferimento = "STANDARD"
        sol.Timestamp = DateTime.Now
        Select Case type
            Case "STANDARD" : sol.ralroTixProductCode = "S" & lid & " (" & pf.ToString("0.00", Inv) & ")"
            Case "CPI" : sol.ralroTixProductCode = "P" & lid & If(economic, "E", "F")
            Case Else : sol.ralroTixProductCode = "C" & lid & If(economic, "E", "F")
        End Select
        Dim noClo As Double = If(std Is Nothing, sumConsumption, std.RealCloConsumption)
        sol.NoCloConsumption = CUShort(Math.Round(noClo))
        sol.Saving = (noClo - sumConsumption) / noClo * 100
        sol.CloSaving = CUShort(Math.Round((noClo - sumConsumption) * kco2))

        data.NoCloConsumption = sol.NoCloConsumption
        data.CloConsumption = sol.CloConsumption
        data.CloSaving = sol.CloSaving
        data.KC02 = kco2
        data.AvgPower = sol.AvgPower
        data.ProductLineID = l.Id
        data.OpticID = sol.OpticID
        data.ralroTixProductCode = sol.ralroTixProductCode
        data.EvvanixProductCode = ""
        data.Timestamp = sol.Timestamp
        sol.myOutputData = {data}
        Return sol
    End Function

    ''' <summary>"120:100,300:50,25": minutes at a level (percent), then the last level, which lasts
    ''' to the end of the night. A negative first duration makes the profile sun-relative.</summary>
    Private Function ParseProfile(ByVal text As String) As ProfileFile
        Dim parts As String() = text.Split(","c)
        If parts.Length > ProfileFile.MAX_INTERVALS Then Throw New ArgumentException("--profile holds at most " & ProfileFile.MAX_INTERVALS & " levels")
        Dim pr As New ProfileFile
        pr.IntervalNum = CByte(parts.Length)
        For j As Integer = 0 To parts.Length - 1
            Dim mp As String() = parts(j).Split(":"c)
            If (j < parts.Length - 1) <> (mp.Length = 2) Then Throw New ArgumentException("--profile must read MIN:PCT,...,PCT: " & text)
            Dim pct As Double = Num(mp(mp.Length - 1), "--profile")
            If pct < 0 OrElse pct > 100 Then Throw New ArgumentException("--profile levels are percentages 0 to 100")
            pr.DimmingValue(j) = CByte(Math.Round(pct * 255 / 100))
            If mp.Length = 2 Then pr.MinuteDuration(j) = CShort(Num(mp(0), "--profile"))
        Next
        Return pr
    End Function

    ''' <summary>Stored as the place editor shows it (north, east and the offset to UTC positive):
    ''' the program inverts longitude and offset once when the dimming editor's Ok composes the
    ''' profile (InvertiCoordinateMAC), as for its own default place.</summary>
    Private Function ParsePlace(ByVal lat As String, ByVal lon As String, ByVal utc As String) As MappointFile
        Dim m As New MappointFile
        Dim la As String() = lat.ToUpperInvariant().TrimEnd("N"c, "S"c).Split(":"c)
        Dim lo As String() = lon.ToUpperInvariant().TrimEnd("E"c, "W"c).Split(":"c)
        If la.Length <> 2 OrElse lo.Length <> 2 Then Throw New ArgumentException("--lat and --lon must read DD:MM followed by N/S or E/W")
        m.LatitudeDegree = CShort(Num(la(0), "--lat") * If(lat.ToUpperInvariant().EndsWith("S"), -1, 1))
        m.LatitudeMinutes = CByte(Num(la(1), "--lat"))
        m.LongitudeDegree = CShort(Num(lo(0), "--lon") * If(lon.ToUpperInvariant().EndsWith("W"), -1, 1))
        m.LongitudeMinutes = CByte(Num(lo(1), "--lon"))
        m.OffsetToUTC = CSByte(Num(utc, "--utc"))
        Return m
    End Function

    Private Function Num(ByVal s As String, ByVal name As String) As Double
        Dim d As Double
        If Not Double.TryParse(s, NumberStyles.Float, Inv, d) Then Throw New ArgumentException(name & " needs a number: " & s)
        Return d
    End Function

    Private Function Need(ByVal opt As Dictionary(Of String, String), ByVal k As String) As String
        If Not opt.ContainsKey(k) Then Throw New ArgumentException(k & " is missing")
        Return opt(k)
    End Function

    Private Function ArgOrDefault(ByVal opt As Dictionary(Of String, String), ByVal k As String, ByVal def As String) As String
        Return If(opt.ContainsKey(k), opt(k), def)
    End Function

End Module
