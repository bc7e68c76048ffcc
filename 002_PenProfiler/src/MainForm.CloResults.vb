' Builds the rows of the results table from the calculation outputs. Each CLO or CPI result is
' compared against the STANDARD baseline in cpiBasicConfig, or in cpiBasicConfigEff for the
' efficiency rows. Every row added to cloResultsTable gets, at the same position, the source array
' index in cloResultIndex and a tag naming the row type in cloResultTypeAlg, so the three lists
' must grow and shrink together. When cloConfig.ProductLineID is 488 the rows have nine cells and
' cover CLO, CPI and STANDARD. Otherwise they have ten cells, adding pfString and unit-of-measure
' columns, and cover ecology and efficiency variants of each. After each row is added, its USB
' button and product-code link label are wired to click handlers, and the USB handler depends on
' the row type.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowCloResults()

        ' All three lists are cleared together because a row's position in cloResultsTable is the
        ' key into cloResultIndex and cloResultTypeAlg. Clearing only some of them would shift
        ' every later pairing.
        cloResultsTable.Clear()

        cloResultIndex.Clear()
        cloResultTypeAlg.Clear()

        ' productCode, result and useResult are shared by every block below. Each block assigns
        ' them before reading them, so no value carries over from one row to the next.
        Dim productCode As String
        Dim result As String()
        Dim useResult As Button

        ' The branch fixes the row layout for the whole table. This branch builds nine cells
        ' ending in "REPORT" and an empty cell, and the Else branch builds ten cells with pfString
        ' and a unit.
        If (cloConfig.ProductLineID = 488) Then

            'Show results of CLO (algorithm) 
            For i As Integer = 0 To cloConfig.OutputData.Length - 1

                ' The loop runs to the end of cloConfig.OutputData. The CPI and STANDARD blocks
                ' below index cpiConfig.OutputData(i) and cpiBasicConfig.OutputData(i) with the
                ' same i and check only the element, so this branch relies on those arrays
                ' existing and being at least as long as cloConfig.OutputData.
                If Not cloConfig.OutputData(i) Is Nothing Then

                    ' avgDim is a form-level field, not a local, and is recomputed at the start of
                    ' every block. Each row's consumption cell and comparison therefore use the
                    ' value for its own source entry. Code that reads avgDim after this method
                    ' sees the value from the last block that ran.
                    avgDim = CalcCloDimmerationConsumption(cloConfig.OutputData(i))
                    ' "-" is the default shown in the percentage and power cells when no STANDARD
                    ' baseline exists at this index.
                    Dim cloCpiPerc As Double = 0, cloCpiPow As Double = 0
                    Dim cloCpiPercString As String = "-", cloCpiPowString As String = "-"

                    ' Code priority: in insert-product mode every row shows the
                    ' configuration-level code. Otherwise the Evvanix code is used when enabled
                    ' and non-empty, else ralroTixProductCode.
                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCode = cloConfig.ProductCode
                    ElseIf cloConfig.Evvanix AndAlso Not String.IsNullOrEmpty(cloConfig.OutputData(i).EvvanixProductCode) Then
                        productCode = cloConfig.OutputData(i).EvvanixProductCode
                    Else
                        productCode = cloConfig.OutputData(i).ralroTixProductCode
                    End If

                    ' The comparison needs the baseline entry at the same index i. When
                    ' cpiBasicConfig has no output or no entry there, both cells stay "-".
                    If Not cpiBasicConfig.OutputData Is Nothing AndAlso Not cpiBasicConfig.OutputData(i) Is Nothing Then
                        ' The relative difference is taken against the baseline at argument 1,
                        ' then its absolute value is rounded to two decimals. Example: baseline
                        ' 200 and CLO value 150 give |200 - 150| / 200 * 100 = 25, shown as "25%".
                        ' A CLO value above the baseline also gives a positive percentage because
                        ' of Math.Abs.
                        cloCpiPerc = Math.Round(Math.Abs((cpiBasicConfig.OutputData(i).RealCloConsumption(1) - cloConfig.OutputData(i).RealCloConsumption(avgDim)) / cpiBasicConfig.OutputData(i).RealCloConsumption(1) * 100), 2)
                        cloCpiPercString = cloCpiPerc.ToString() + "%"

                        ' The absolute consumption difference is scaled by this entry's KC02 and
                        ' rounded to a whole number. Example: |200 - 150| = 50 with KC02 = 3 gives
                        ' 150.
                        cloCpiPow = Math.Round(Math.Abs(cpiBasicConfig.OutputData(i).RealCloConsumption(1) - cloConfig.OutputData(i).RealCloConsumption(avgDim)) * cloConfig.OutputData(i).KC02, 0)
                        cloCpiPowString = cloCpiPow.ToString()
                    End If


                    ' Cell order in this layout is product line name, product code, algorithm
                    ' label, average power, consumption at avgDim, percentage, scaled difference,
                    ' "REPORT" and an empty cell. productLines is used here without a Nothing
                    ' check, unlike in the Else branch.
                    result = {productLines.GetValueFromKey(cloConfig.OutputData(i).ProductLineID),
                                          productCode,
                                          "CLO",
                                                cloConfig.OutputData(i).AvgPower.ToString(),
                                                cloConfig.OutputData(i).RealCloConsumption(avgDim).ToString(),
                                                cloCpiPercString,
                                                cloCpiPowString,
                                                "REPORT",
                                                ""}

                    ' The row is added first. The index and tag are then appended so that all
                    ' three lists end at the same position.
                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    cloResultTypeAlg.Add("CLO")

                    ' Count() - 1 addresses the row just added, so this lookup must come after the
                    ' Add above.
                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    ' GetProductCodeLinkLabel raises InvalidCastException for a control that is not a
                    ' LinkLabel. Nothing passes through and is checked below.
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    ' Either control can be Nothing for a row, and then its handler is simply not
                    ' attached.
                    If useResult IsNot Nothing Then
                        ' In this layout every row type, CLO, CPI and STANDARD, uses
                        ' WriteCloOnUsb.
                        AddHandler useResult.Click, AddressOf Me.WriteCloOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If
                End If

                'CPI
                If Not cpiConfig.OutputData(i) Is Nothing Then

                    ' This block mirrors the CLO block with cpiConfig as the source. It is
                    ' compared against the same cpiBasicConfig baseline at index i.
                    avgDim = CalcCloDimmerationConsumption(cpiConfig.OutputData(i))
                    Dim cloCpiPerc As Double = 0, cloCpiPow As Double = 0
                    Dim cloCpiPercString As String = "-", cloCpiPowString As String = "-"

                    ' The product code follows the same priority as in the CLO block, here read
                    ' from cpiConfig.
                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCode = cpiConfig.ProductCode
                    ElseIf cpiConfig.Evvanix AndAlso Not String.IsNullOrEmpty(cpiConfig.OutputData(i).EvvanixProductCode) Then
                        productCode = cpiConfig.OutputData(i).EvvanixProductCode
                    Else
                        productCode = cpiConfig.OutputData(i).ralroTixProductCode
                    End If

                    If Not cpiBasicConfig.OutputData Is Nothing AndAlso Not cpiBasicConfig.OutputData(i) Is Nothing Then
                        ' The formula is the same as for the CLO row, with cpiConfig's consumption
                        ' at its own avgDim in place of the CLO value.
                        cloCpiPerc = Math.Round(Math.Abs((cpiBasicConfig.OutputData(i).RealCloConsumption(1) - cpiConfig.OutputData(i).RealCloConsumption(avgDim)) / cpiBasicConfig.OutputData(i).RealCloConsumption(1) * 100), 2)
                        cloCpiPercString = cloCpiPerc.ToString() + "%"

                        cloCpiPow = Math.Round(Math.Abs(cpiBasicConfig.OutputData(i).RealCloConsumption(1) - cpiConfig.OutputData(i).RealCloConsumption(avgDim)) * cpiConfig.OutputData(i).KC02, 0)
                        cloCpiPowString = cloCpiPow.ToString()
                    End If

                    ' The label "CPI" marks the row, and the tag added below is also "CPI".
                    result = {productLines.GetValueFromKey(cpiConfig.OutputData(i).ProductLineID),
                                          productCode,
                                          "CPI",
                                                cpiConfig.OutputData(i).AvgPower.ToString(),
                                                cpiConfig.OutputData(i).RealCloConsumption(avgDim).ToString(),
                                                cloCpiPercString,
                                                cloCpiPowString,
                                                "REPORT",
                                                ""}

                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    cloResultTypeAlg.Add("CPI")

                    ' The row position and handler wiring are the same as for the CLO row. The USB
                    ' button again goes to WriteCloOnUsb.
                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    If useResult IsNot Nothing Then
                        AddHandler useResult.Click, AddressOf Me.WriteCloOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If
                End If

                'STANDARD
                If Not cpiBasicConfig.OutputData(i) Is Nothing Then

                    ' The STANDARD row is the baseline itself, so its percentage and power cells
                    ' are never computed and always show "-".
                    avgDim = CalcCloDimmerationConsumption(cpiBasicConfig.OutputData(i))
                    Dim cloCpiPerc As Double = 0, cloCpiPow As Double = 0
                    Dim cloCpiPercString As String = "-", cloCpiPowString As String = "-"

                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCode = cpiBasicConfig.ProductCode
                    ElseIf cpiBasicConfig.Evvanix AndAlso Not String.IsNullOrEmpty(cpiBasicConfig.OutputData(i).EvvanixProductCode) Then
                        productCode = cpiBasicConfig.OutputData(i).EvvanixProductCode
                    Else
                        productCode = cpiBasicConfig.OutputData(i).ralroTixProductCode
                    End If

                    ' The consumption cell uses RealCloConsumption(1), the same argument that the
                    ' CLO and CPI comparisons use for the baseline. The value shown here is
                    ' therefore the one they were measured against.
                    result = {productLines.GetValueFromKey(cpiBasicConfig.OutputData(i).ProductLineID),
                                          productCode,
                                          "STANDARD",
                                                cpiBasicConfig.OutputData(i).AvgPower.ToString(),
                                                cpiBasicConfig.OutputData(i).RealCloConsumption(1).ToString(),
                                                cloCpiPercString,
                                                cloCpiPowString,
                                                "REPORT",
                                                ""}

                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    cloResultTypeAlg.Add("STANDARD")

                    ' Wiring is identical to the other rows. The tag "STANDARD" is what tells this
                    ' row apart in cloResultTypeAlg.
                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    If useResult IsNot Nothing Then
                        AddHandler useResult.Click, AddressOf Me.WriteCloOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If
                End If

            Next

        Else

            ' The loop bound here is InputParam.ProductLines.Length. Each of the six blocks checks
            ' its own array for Nothing and for length, so a shorter or missing array just
            ' produces no row for that index. Within one i the rows come out in the order CLO,
            ' CPI, STANDARD, then the three efficiency rows.
            For i As Integer = 0 To InputParam.ProductLines.Length - 1

                'ECOLOGY
                If cloConfig.OutputData IsNot Nothing AndAlso cloConfig.OutputData.Length > i AndAlso Not cloConfig.OutputData(i) Is Nothing Then

                    avgDim = CalcCloDimmerationConsumption(cloConfig.OutputData(i))
                    Dim cloCpiPerc As Double = 0, cloCpiPow As Double = 0
                    Dim cloCpiPercString As String = "-", cloCpiPowString As String = "-"
                    ' Product line, product code and pfString default to "-". For CLO and CPI rows
                    ' pfString is never changed, and only the STANDARD rows split the code to fill
                    ' it.
                    Dim productLineString As String = "-", productCodeString As String = "-"
                    Dim pfString As String = "-"
                    ' Ecology rows show the unit "lm/price", and the efficiency rows further down
                    ' show "lm/W".
                    Dim unitOfMeasure As String = "lm/price"

                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCodeString = cloConfig.ProductCode
                    ElseIf cloConfig.Evvanix AndAlso Not String.IsNullOrEmpty(cloConfig.OutputData(i).EvvanixProductCode) Then
                        productCodeString = cloConfig.OutputData(i).EvvanixProductCode
                    Else
                        productCodeString = cloConfig.OutputData(i).ralroTixProductCode
                    End If

                    ' Two nested checks choose the comparison source. An in-range baseline entry
                    ' takes priority over the fallback that uses CloSaving. When
                    ' cpiBasicConfig.OutputData is Nothing, neither runs and both cells stay "-".
                    If Not cpiBasicConfig.OutputData Is Nothing Then
                        If cpiBasicConfig.OutputData.Length > i AndAlso Not cpiBasicConfig.OutputData(i) Is Nothing Then
                            cloCpiPerc = Math.Round(Math.Abs((cpiBasicConfig.OutputData(i).RealCloConsumption(1) - cloConfig.OutputData(i).RealCloConsumption(avgDim)) / cpiBasicConfig.OutputData(i).RealCloConsumption(1) * 100), 2)
                            cloCpiPercString = cloCpiPerc.ToString() + "%"

                            cloCpiPow = Math.Round(Math.Abs(cpiBasicConfig.OutputData(i).RealCloConsumption(1) - cloConfig.OutputData(i).RealCloConsumption(avgDim)) * cloConfig.OutputData(i).KC02, 0)
                            cloCpiPowString = cloCpiPow.ToString()
                        ElseIf cloConfig.OutputData(i).CloSaving > 0 Then
                            ' The baseline consumption is rebuilt from the saving as CloSaving /
                            ' KC02 + consumption at avgDim. The variable is declared As Object, so
                            ' this arithmetic and the next line are late-bound at run time.
                            ' Example: CloSaving 60, KC02 3 and consumption 80 give 60 / 3 + 80 =
                            ' 100.
                            Dim realCpiFromSaving As Object = cloConfig.OutputData(i).CloSaving / cloConfig.OutputData(i).KC02 + cloConfig.OutputData(i).RealCloConsumption(avgDim)
                            ' Continuing the example, |100 - 80| / 100 * 100 = 20, shown as "20%".
                            cloCpiPerc = Math.Round(Math.Abs((realCpiFromSaving - cloConfig.OutputData(i).RealCloConsumption(avgDim)) / realCpiFromSaving * 100), 2)
                            cloCpiPercString = cloCpiPerc.ToString() + "%"

                            ' The power cell shows CloSaving as stored, not rounded or scaled. Its
                            ' value matches what the direct path would show, because the rebuilt
                            ' baseline minus consumption, times KC02, gives CloSaving back.
                            cloCpiPowString = cloConfig.OutputData(i).CloSaving.ToString()
                        End If
                    End If

                    ' productLines may be Nothing in this branch, and the product line cell then
                    ' stays "-".
                    If Not productLines Is Nothing Then
                        productLineString = productLines.GetValueFromKey(cloConfig.OutputData(i).ProductLineID)
                    End If

                    ' Cell order in this layout is product line, product code, algorithm label,
                    ' pfString, unit, average power, consumption at avgDim, percentage, scaled
                    ' difference and an empty cell.
                    result = {productLineString,
                              productCodeString,
                              "CLO",
                              pfString,
                              unitOfMeasure,
                              cloConfig.OutputData(i).AvgPower.ToString(),
                              cloConfig.OutputData(i).RealCloConsumption(avgDim).ToString(),
                              cloCpiPercString,
                              cloCpiPowString,
                              ""}

                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    ' The tag "CLO_ECO" is what separates this row from the efficiency CLO row,
                    ' which has the same visible label "CLO".
                    cloResultTypeAlg.Add("CLO_ECO")

                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    If useResult IsNot Nothing Then
                        ' Ecology CLO rows use WriteCloEcoOnUsb, unlike the nine-cell layout,
                        ' where CLO rows use WriteCloOnUsb.
                        AddHandler useResult.Click, AddressOf Me.WriteCloEcoOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If

                End If

                'CPI-ECOLOGY
                If cpiConfig.OutputData IsNot Nothing AndAlso cpiConfig.OutputData.Length > i AndAlso Not cpiConfig.OutputData(i) Is Nothing Then

                    ' The CPI ecology row mirrors the CLO ecology block with cpiConfig as the
                    ' source and cpiBasicConfig as the baseline.
                    avgDim = CalcCloDimmerationConsumption(cpiConfig.OutputData(i))
                    Dim cloCpiPerc As Double = 0, cloCpiPow As Double = 0
                    Dim cloCpiPercString As String = "-", cloCpiPowString As String = "-"
                    Dim productLineString As String = "-", productCodeString As String = "-"
                    Dim pfString As String = "-"
                    Dim unitOfMeasure As String = "lm/price"

                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCodeString = cpiConfig.ProductCode
                    ElseIf cpiConfig.Evvanix AndAlso Not String.IsNullOrEmpty(cpiConfig.OutputData(i).EvvanixProductCode) Then
                        productCodeString = cpiConfig.OutputData(i).EvvanixProductCode
                    Else
                        productCodeString = cpiConfig.OutputData(i).ralroTixProductCode
                    End If

                    If Not cpiBasicConfig.OutputData Is Nothing Then
                        If cpiBasicConfig.OutputData.Length > i AndAlso Not cpiBasicConfig.OutputData(i) Is Nothing Then
                            ' This is the same relative-difference formula as the CLO ecology row,
                            ' applied to cpiConfig's consumption.
                            cloCpiPerc = Math.Round(Math.Abs((cpiBasicConfig.OutputData(i).RealCloConsumption(1) - cpiConfig.OutputData(i).RealCloConsumption(avgDim)) / cpiBasicConfig.OutputData(i).RealCloConsumption(1) * 100), 2)
                            cloCpiPercString = cloCpiPerc.ToString() + "%"

                            cloCpiPow = Math.Round(Math.Abs(cpiBasicConfig.OutputData(i).RealCloConsumption(1) - cpiConfig.OutputData(i).RealCloConsumption(avgDim)) * cpiConfig.OutputData(i).KC02, 0)
                            cloCpiPowString = cloCpiPow.ToString()
                        ElseIf cpiConfig.OutputData(i).CloSaving > 0 Then
                            Dim realCpiFromSaving As Object = cpiConfig.OutputData(i).CloSaving / cpiConfig.OutputData(i).KC02 + cpiConfig.OutputData(i).RealCloConsumption(avgDim)
                            cloCpiPerc = Math.Round(Math.Abs((realCpiFromSaving - cpiConfig.OutputData(i).RealCloConsumption(avgDim)) / realCpiFromSaving * 100), 2)
                            cloCpiPercString = cloCpiPerc.ToString() + "%"

                            cloCpiPowString = cpiConfig.OutputData(i).CloSaving.ToString()
                        End If
                    End If

                    If Not productLines Is Nothing Then
                        productLineString = productLines.GetValueFromKey(cpiConfig.OutputData(i).ProductLineID)
                    End If

                    result = {productLineString,
                              productCodeString,
                              "CPI",
                              pfString,
                              unitOfMeasure,
                              cpiConfig.OutputData(i).AvgPower.ToString(),
                              cpiConfig.OutputData(i).RealCloConsumption(avgDim).ToString(),
                              cloCpiPercString,
                              cloCpiPowString,
                              ""}

                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    ' The tag "CPI_ECO" pairs with the WriteCpiEcoOnUsb handler below.
                    cloResultTypeAlg.Add("CPI_ECO")

                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    If useResult IsNot Nothing Then
                        AddHandler useResult.Click, AddressOf Me.WriteCpiEcoOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If

                End If

                'STANDARD 
                If cpiBasicConfig.OutputData IsNot Nothing AndAlso cpiBasicConfig.OutputData.Length > i AndAlso Not cpiBasicConfig.OutputData(i) Is Nothing Then

                    ' The STANDARD ecology row is the baseline, so its comparison cells stay "-".
                    ' Only this row and the efficiency STANDARD row split the product code into
                    ' code and pfString.
                    avgDim = CalcCloDimmerationConsumption(cpiBasicConfig.OutputData(i))
                    Dim cloCpiPerc As Double = 0, cloCpiPow As Double = 0
                    Dim cloCpiPercString As String = "-", cloCpiPowString As String = "-"
                    Dim productLineString As String = "-", productCodeString As String = "-"
                    Dim pfString As String = "-"
                    Dim unitOfMeasure As String = "lm/price"

                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCodeString = cpiBasicConfig.ProductCode
                    ElseIf cpiBasicConfig.Evvanix AndAlso Not String.IsNullOrEmpty(cpiBasicConfig.OutputData(i).EvvanixProductCode) Then
                        productCodeString = cpiBasicConfig.OutputData(i).EvvanixProductCode
                    Else
                        productCodeString = cpiBasicConfig.OutputData(i).ralroTixProductCode
                    End If

                    ' The first four characters are treated as the code, and everything after
                    ' them, with parentheses removed and trimmed, becomes pfString. Example: "ABCD
                    ' (12)" becomes " (12)", then " 12", then "12". A code shorter than four
                    ' characters makes Remove and Substring throw ArgumentOutOfRangeException.
                    pfString = productCodeString.Remove(0, 4).Replace("(", "").Replace(")", "").Trim()
                    ' This line must come after the pfString line, because it overwrites
                    ' productCodeString. In the example, "ABCD (12)" becomes "ABCD".
                    productCodeString = productCodeString.Substring(0, 4).Trim()

                    If Not productLines Is Nothing Then
                        productLineString = productLines.GetValueFromKey(cpiBasicConfig.OutputData(i).ProductLineID)
                    End If

                    result = {productLineString,
                              productCodeString,
                              "STANDARD",
                              pfString,
                              unitOfMeasure,
                              cpiBasicConfig.OutputData(i).AvgPower.ToString(),
                              cpiBasicConfig.OutputData(i).RealCloConsumption(1).ToString(),
                              cloCpiPercString,
                              cloCpiPowString,
                              ""}

                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    ' Ecology STANDARD rows are tagged "STANDARD_ECO", but their USB button still
                    ' goes to WriteCloOnUsb.
                    cloResultTypeAlg.Add("STANDARD_ECO")

                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    If useResult IsNot Nothing Then
                        AddHandler useResult.Click, AddressOf Me.WriteCloOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If
                End If


                'EFFICIENCY
                If cloConfigEff.OutputData IsNot Nothing AndAlso cloConfigEff.OutputData.Length > i AndAlso Not cloConfigEff.OutputData(i) Is Nothing Then

                    ' The efficiency rows repeat the ecology logic against a separate pair of
                    ' configurations. cloConfigEff is compared with cpiBasicConfigEff rather than
                    ' cpiBasicConfig.
                    avgDim = CalcCloDimmerationConsumption(cloConfigEff.OutputData(i))
                    Dim cloCpiLm As Double = 0, cloCpiLmPow As Double = 0
                    Dim cloCpiLmString As String = "-", cloCpiLmPowString As String = "-"
                    Dim productLineString As String = "-", productCodeString As String = "-"
                    Dim pfString As String = "-"
                    ' The "lm/W" unit, together with the _EFF tags, is what distinguishes these
                    ' rows from the ecology rows with the same labels.
                    Dim unitOfMeasure As String = "lm/W"

                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCodeString = cloConfigEff.ProductCode
                    ElseIf cloConfigEff.Evvanix AndAlso Not String.IsNullOrEmpty(cloConfigEff.OutputData(i).EvvanixProductCode) Then
                        productCodeString = cloConfigEff.OutputData(i).EvvanixProductCode
                    Else
                        productCodeString = cloConfigEff.OutputData(i).ralroTixProductCode
                    End If

                    If Not cpiBasicConfigEff.OutputData Is Nothing Then
                        ' The baseline comes from cpiBasicConfigEff at the same index. The
                        ' formulas match the ecology rows: relative difference to two decimals,
                        ' and absolute difference times KC02 to a whole number.
                        If cpiBasicConfigEff.OutputData.Length > i AndAlso Not cpiBasicConfigEff.OutputData(i) Is Nothing Then
                            cloCpiLm = Math.Round(Math.Abs((cpiBasicConfigEff.OutputData(i).RealCloConsumption(1) - cloConfigEff.OutputData(i).RealCloConsumption(avgDim)) / cpiBasicConfigEff.OutputData(i).RealCloConsumption(1) * 100), 2)
                            cloCpiLmString = cloCpiLm.ToString() + "%"

                            cloCpiLmPow = Math.Round(Math.Abs(cpiBasicConfigEff.OutputData(i).RealCloConsumption(1) - cloConfigEff.OutputData(i).RealCloConsumption(avgDim)) * cloConfigEff.OutputData(i).KC02, 0)
                            cloCpiLmPowString = cloCpiLmPow.ToString()
                        ElseIf cloConfigEff.OutputData(i).CloSaving > 0 Then
                            Dim realCpiFromSaving As Object = cloConfigEff.OutputData(i).CloSaving / cloConfigEff.OutputData(i).KC02 + cloConfigEff.OutputData(i).RealCloConsumption(avgDim)
                            cloCpiLm = Math.Round(Math.Abs((realCpiFromSaving - cloConfigEff.OutputData(i).RealCloConsumption(avgDim)) / realCpiFromSaving * 100), 2)
                            cloCpiLmString = cloCpiLm.ToString() + "%"

                            cloCpiLmPowString = cloConfigEff.OutputData(i).CloSaving.ToString()

                        End If
                    End If

                    If Not productLines Is Nothing Then
                        productLineString = productLines.GetValueFromKey(cloConfigEff.OutputData(i).ProductLineID)
                    End If

                    ' The visible label is "CLO", so only the tag "CLO_EFF" and the unit tell this
                    ' row apart from the ecology CLO row.
                    result = {productLineString,
                              productCodeString,
                              "CLO",
                              pfString,
                              unitOfMeasure,
                              cloConfigEff.OutputData(i).AvgPower.ToString(),
                              cloConfigEff.OutputData(i).RealCloConsumption(avgDim).ToString(),
                              cloCpiLmString,
                              cloCpiLmPowString,
                              ""}

                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    cloResultTypeAlg.Add("CLO_EFF")

                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    If useResult IsNot Nothing Then
                        ' Efficiency CLO rows use WriteCloEffOnUsb.
                        AddHandler useResult.Click, AddressOf Me.WriteCloEffOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If
                End If

                'CPI EFFICIENCY
                If cpiConfigEff.OutputData IsNot Nothing AndAlso cpiConfigEff.OutputData.Length > i AndAlso Not cpiConfigEff.OutputData(i) Is Nothing Then

                    ' The CPI efficiency row takes cpiConfigEff as the source and is compared
                    ' against cpiBasicConfigEff.
                    avgDim = CalcCloDimmerationConsumption(cpiConfigEff.OutputData(i))
                    Dim cloCpiLm As Double = 0, cloCpiLmPow As Double = 0
                    Dim cloCpiLmString As String = "-", cloCpiLmPowString As String = "-"
                    Dim productLineString As String = "-", productCodeString As String = "-"
                    Dim pfString As String = "-"
                    Dim unitOfMeasure As String = "lm/W"

                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCodeString = cpiConfigEff.ProductCode
                    ElseIf cpiConfigEff.Evvanix AndAlso Not String.IsNullOrEmpty(cpiConfigEff.OutputData(i).EvvanixProductCode) Then
                        productCodeString = cpiConfigEff.OutputData(i).EvvanixProductCode
                    Else
                        productCodeString = cpiConfigEff.OutputData(i).ralroTixProductCode
                    End If

                    If Not cpiBasicConfigEff.OutputData Is Nothing Then
                        If cpiBasicConfigEff.OutputData.Length > i AndAlso Not cpiBasicConfigEff.OutputData(i) Is Nothing Then
                            cloCpiLm = Math.Round(Math.Abs((cpiBasicConfigEff.OutputData(i).RealCloConsumption(1) - cpiConfigEff.OutputData(i).RealCloConsumption(avgDim)) / cpiBasicConfigEff.OutputData(i).RealCloConsumption(1) * 100), 2)
                            cloCpiLmString = cloCpiLm.ToString() + "%"

                            cloCpiLmPow = Math.Round(Math.Abs(cpiBasicConfigEff.OutputData(i).RealCloConsumption(1) - cpiConfigEff.OutputData(i).RealCloConsumption(avgDim)) * cpiConfigEff.OutputData(i).KC02, 0)
                            cloCpiLmPowString = cloCpiLmPow.ToString()
                        ElseIf cpiConfigEff.OutputData(i).CloSaving > 0 Then
                            ' The saving-based fallback is the same as in the CPI ecology row,
                            ' using cpiConfigEff's values.
                            Dim realCpiFromSaving As Object = cpiConfigEff.OutputData(i).CloSaving / cpiConfigEff.OutputData(i).KC02 + cpiConfigEff.OutputData(i).RealCloConsumption(avgDim)
                            cloCpiLm = Math.Round(Math.Abs((realCpiFromSaving - cpiConfigEff.OutputData(i).RealCloConsumption(avgDim)) / realCpiFromSaving * 100), 2)
                            cloCpiLmString = cloCpiLm.ToString() + "%"

                            cloCpiLmPowString = cpiConfigEff.OutputData(i).CloSaving.ToString()
                        End If
                    End If

                    If Not productLines Is Nothing Then
                        productLineString = productLines.GetValueFromKey(cpiConfigEff.OutputData(i).ProductLineID)
                    End If

                    result = {productLineString,
                              productCodeString,
                              "CPI", pfString,
                              unitOfMeasure,
                              cpiConfigEff.OutputData(i).AvgPower.ToString(),
                              cpiConfigEff.OutputData(i).RealCloConsumption(avgDim).ToString(),
                              cloCpiLmString,
                              cloCpiLmPowString,
                              ""}

                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    ' The tag "CPI_EFF" pairs with the WriteCpiEffOnUsb handler below.
                    cloResultTypeAlg.Add("CPI_EFF")

                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    If useResult IsNot Nothing Then
                        AddHandler useResult.Click, AddressOf Me.WriteCpiEffOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If
                End If

                'CPI BASIC EFFICIENCY
                If cpiBasicConfigEff.OutputData IsNot Nothing AndAlso cpiBasicConfigEff.OutputData.Length > i AndAlso Not cpiBasicConfigEff.OutputData(i) Is Nothing Then

                    ' The efficiency STANDARD row is the cpiBasicConfigEff baseline itself. Its
                    ' comparison cells stay "-", and its consumption cell uses
                    ' RealCloConsumption(1).
                    avgDim = CalcCloDimmerationConsumption(cpiBasicConfigEff.OutputData(i))
                    Dim cloCpiLm As Double = 0, cloCpiLmPow As Double = 0
                    Dim cloCpiLmString As String = "-", cloCpiLmPowString As String = "-"
                    Dim productLineString As String = "-", productCodeString As String = "-"
                    Dim pfString As String = "-"
                    Dim unitOfMeasure As String = "lm/W"

                    If cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                        productCodeString = cpiBasicConfigEff.ProductCode
                    ElseIf cpiBasicConfigEff.Evvanix AndAlso Not String.IsNullOrEmpty(cpiBasicConfigEff.OutputData(i).EvvanixProductCode) Then
                        productCodeString = cpiBasicConfigEff.OutputData(i).EvvanixProductCode
                    Else
                        productCodeString = cpiBasicConfigEff.OutputData(i).ralroTixProductCode
                    End If

                    ' The code is split into a four-character code and pfString exactly as for the
                    ' ecology STANDARD row, with the same four-character minimum.
                    pfString = productCodeString.Remove(0, 4).Replace("(", "").Replace(")", "").Trim()
                    productCodeString = productCodeString.Substring(0, 4).Trim()

                    If Not productLines Is Nothing Then
                        productLineString = productLines.GetValueFromKey(cpiBasicConfigEff.OutputData(i).ProductLineID)
                    End If

                    result = {productLineString,
                              productCodeString,
                              "STANDARD",
                              pfString,
                              unitOfMeasure,
                              cpiBasicConfigEff.OutputData(i).AvgPower.ToString(),
                              cpiBasicConfigEff.OutputData(i).RealCloConsumption(1).ToString(),
                              cloCpiLmString,
                              cloCpiLmPowString,
                              ""}

                    cloResultsTable.Add(result)
                    cloResultIndex.Add(i)
                    ' The tag is "STANDARD_EFF", while the USB button below goes to WriteCloOnUsb,
                    ' the same as for the other STANDARD rows.
                    cloResultTypeAlg.Add("STANDARD_EFF")

                    useResult = cloResultsTable.GetUsbButtonControl(cloResultsTable.Count() - 1)
                    Dim productCodeLabel As LinkLabel = cloResultsTable.GetProductCodeLinkLabel(cloResultsTable.Count() - 1)
                    If useResult IsNot Nothing Then
                        AddHandler useResult.Click, AddressOf Me.WriteCloOnUsb
                        AddHandler useResult.GotFocus, AddressOf bUSB_GotFocus
                    End If

                    If productCodeLabel IsNot Nothing Then
                        AddHandler productCodeLabel.Click, AddressOf Me.ShowProductCodeCatalogue_Click
                    End If
                End If

            Next
        End If
    End Sub

End Class
