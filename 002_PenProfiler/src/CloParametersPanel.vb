' A WinForms user control that lays out a two-column grid of parameter rows, with titles on the
' left and inputs on the right, and exposes their values, captions and lookup tables as
' properties. The rows come from two parallel 14-slot arrays. The Mode setter fills or empties
' slots 2, 12 and 13, then ArrangeLabels sizes fonts and places every row, and ArrangeHeight
' divides the requested height among the rows. OnPaintBackground draws gray separators through
' PaintLines, which reads the same arrays to find the rows that are present. Product lines and
' optics are kept in CDictionary tables loaded by SetProductLines, Products and SetOptics, and the
' selection properties index back into them.
Imports System.Drawing.Drawing2D
Imports ralroTix

Public Class CloParametersPanel
    Inherits UserControl

    ''' <summary>
    ''' labelArray and controlArray run in parallel: slot i of each holds the title and the input of
    ''' grid row i, and Nothing marks a row that is absent. Layout and painting take a row's y
    ''' position from its slot index alone, so a row keeps its slot even when it is hidden.
    ''' </summary>
    Private labelArray() As Label
    Private controlArray() As Control
    ''' <summary>
    ''' Set to True only at the end of the constructor, after both arrays exist and the first layout
    ''' pass has run.
    ''' </summary>
    Private controlLoaded As Boolean = False
    Private _enabled As Boolean = True

    Private familyDictionary As CDictionary(Of UInt16, String)
    Private opticDictionary As CDictionary(Of Byte, String)
    Private opticDescriptionDictionary As CDictionary(Of Byte, String)
    ''' <summary>
    ''' Scratch bitmap rebuilt on each background paint; the previous one is disposed before it is
    ''' replaced.
    ''' </summary>
    Private offScreenBmp As Bitmap
    ''' <summary>
    ''' The constructor's array contents already match this starting mode, because slots 2, 12 and
    ''' 13 begin as Nothing.
    ''' </summary>
    Private _mode As CloParametersPanelMode = CloParametersPanelMode.FindProductMode
    Private productCodeTextChanged As Boolean = False

    ''' <summary>
    ''' These values are stored as Decimal while their public properties take and return Single, so
    ''' every read and write converts between the two types.
    ''' </summary>
    Private _defaultLLMF As Decimal
    Private _MF_Anni As Decimal
    Private _LMF As Decimal
    Private _KCO2 As Decimal
    Private _Voltage As Decimal

    ''' <summary>
    ''' Records the size at construction time.
    ''' </summary>
    Private prevSize As Size

    ''' <summary>
    ''' Pixel height of the separator gap between rows. ArrangeHeight, ArrangeLabels and the row y
    ''' formula each add it once per row boundary.
    ''' </summary>
    Private Const LINE_PX_SIZE As Integer = 1

    Private Const PROJECT_TEXTBOX_MAX_SIZE As Integer = 16

    Private Const PRODUCT_CODE_MAX_LEN As Integer = 8
    ''' <summary>
    ''' Minimum product code length that CheckParameters requires in InsertProductMode; for example
    ''' "A12" (3 characters) fails and "A123" passes.
    ''' </summary>
    Private Const PRODUCT_CODE_MIN_LEN As Integer = 4

    Private Const DEFAULT_TAMB_VALUE As Integer = 25


    Public Event ProductCodeSelected As EventHandler
    Public Event ManFactorSelected As EventHandler
    Public Event DimmerationSelected As EventHandler(Of BooleanFieldSelectedEventArgs)

    ''' <summary>
    ''' The size last requested through the Size property. The real base size is recomputed from it
    ''' so that the height holds a whole number of rows.
    ''' </summary>
    Private requestSize As Size
    ''' <summary>
    ''' Pixel height of each row. ArrangeHeight writes it and ArrangeLabels reads it; it stays 0
    ''' until ArrangeHeight has run with both arrays present.
    ''' </summary>
    Private labelHeight As Integer

    ' Indexes of special controls
    Private Const CURR_POWER_CONTROL_INDEX As Integer = 13
    ''' <summary>
    ''' Slots that only ReadMode fills. Slot 12 takes the hours row, and slot 13 stays empty in
    ''' every mode the Mode setter handles.
    ''' </summary>
    Private Const HOURS_CONTROL_INDEX As Integer = 12

    ''' <summary>
    ''' Declared without Overrides, so it hides Control.Enabled. Only callers typed as this panel
    ''' reach this code, and the panel itself stays enabled. Only the controls listed below change
    ''' state; the product line combo box, for example, is driven by Products, ClearProducts,
    ''' ProductLineComboBoxEnabled and the Mode setter.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get

        Set(ByVal value As Boolean)
            ' se la sezione Glare viene abilitata/disabilitata
            ' sara' necessario analizzare questa porzione di codice

            Me._enabled = value

            Me.projectTextBox.Enabled = value
            Me.fluxNumericCTextBox.Enabled = value
            Me.lmfCTextBox.Enabled = value
            Me.co2CTextBox.Enabled = value
            Me.dimNoRadioButton.Enabled = value
            Me.productLineHelpLabel.Enabled = value
            Me.yearMaxHelpLabel.Enabled = value
            Me.fluxHelpLabel.Enabled = value
            Me.tAmbHelpLabel.Enabled = value
            Me.hDayHelpLabel.Enabled = value
            Me.manFactorHelpLabel.Enabled = value
            Me.voltageHelpLabel.Enabled = value
            Me.economicRadioButton.Enabled = value
            Me.efficientRadioButton.Enabled = value
            Me.voltageCTextBox.Enabled = value
            Me.productCodeTextBox.Enabled = value
            Me.productCodeHelpLabel.Enabled = value

        End Set
    End Property


    ''' <summary>
    ''' The value -1 means no data, and then both the hours box and the current power box show the
    ''' localized not-available text. Any other value writes only the hours box and leaves current
    ''' power as it was.
    ''' </summary>
    Public Sub SetLedHours(ByVal value As Integer)
        Me.hoursCTextBox.Text = If(value <> -1, value.ToString(), LanguageStrings.StrNoAvailable(LanguageStrings.CurrentLanguage))
        If value = -1 Then
            Me.currPowerCTextBox.Text = LanguageStrings.StrNoAvailable(LanguageStrings.CurrentLanguage)
        End If
    End Sub


    Public Sub SetCurrPower(ByVal value As String)
    End Sub

    Public Property DefaultLLMF() As Single

        Get
            ' SelectedLlmf reads this same stored value.
            Return _defaultLLMF
        End Get

        Set(ByVal value As Single)
            _defaultLLMF = value
            Me.lmfCTextBox.Text = _LMF.ToString("0.00")
        End Set
    End Property

    Public Property MF_Anni() As Single
        Get
            Return _MF_Anni
        End Get
        Set(ByVal value As Single)
            ' The "0" format rounds to a whole number, so 3.6 shows as "4", while the getter still
            ' returns 3.6.
            _MF_Anni = value
            Me.miCTextBox.Text = _MF_Anni.ToString("0")
        End Set
    End Property

    Public Property LMF() As Single
        Get
            Return _LMF
        End Get
        Set(ByVal value As Single)
            _LMF = value
            ' The "0.00" format keeps two decimals, so 0.8 shows as "0.80"; the decimal separator
            ' follows the current culture.
            Me.lmfCTextBox.Text = _LMF.ToString("0.00")
        End Set
    End Property

    Public Property KCO2() As Single
        Get
            Return _KCO2
        End Get
        Set(ByVal value As Single)
            _KCO2 = value
            Me.co2CTextBox.Text = _KCO2.ToString("0.00")
        End Set
    End Property

    Public ReadOnly Property SelectedProductPair() As CDic_dt(Of UInt16, String)
        Get
            ' Returns Nothing when no combo item is chosen. Otherwise it looks the entry up by
            ' combo index, so the combo items must be in the same order as familyDictionary, which
            ' the Products setter ensures when it fills both.
            If familyComboBox.SelectedIndex = -1 Then Return Nothing
            Return familyDictionary(familyComboBox.SelectedIndex)
        End Get
    End Property

    ''' <summary>
    ''' Each element of Lines is read as "id-name". For example, "12 - Street" gives key 12 and list
    ''' text "Street". Lines is late-bound, so any object with Length and an indexer is accepted.
    ''' The dictionary and the list box are replaced, and the combo box is left as it was.
    ''' </summary>
    Public Sub SetProductLines(ByRef Lines As Object)
        Dim i As Integer
        Dim lineStr As String
        Dim lineId As Integer
        Dim splitStr() As String

        Me.familyDictionary = New CDictionary(Of UInt16, String)
        Me.familyListBox.Items.Clear()
        For i = 0 To Lines.Length - 1
            ' Only the text between the first and second hyphen becomes the name. An element with
            ' no hyphen raises IndexOutOfRangeException, and an id above 65535 fails in CUShort.
            splitStr = Lines(i).ToString.Split("-"c)
            lineStr = splitStr(1).Trim
            lineId = Convert.ToInt32(splitStr(0))
            Me.familyListBox.Items.Add(lineStr)
            Me.familyDictionary.Add(CUShort(lineId), lineStr)
        Next i
    End Sub

    ''' <summary>
    ''' Replaces the table with one entry whose key is the numeric value of IdLine and whose text is
    ''' that same value as a string. The list box then shows only that text.
    ''' </summary>
    Public Sub SetProductLineUSB(ByRef IdLine As Object)

        Me.familyDictionary = New CDictionary(Of UInt16, String)
        Me.familyListBox.Items.Clear()
        Me.familyListBox.Items.Add(IdLine.ToString)
        Me.familyDictionary.Add(CUShort(IdLine), IdLine.ToString)

    End Sub

    ''' <summary>
    ''' Throws InvalidIdException when id is not a key. Otherwise it narrows the list box to that
    ''' line's name and leaves the dictionary unchanged.
    ''' </summary>
    Public Sub ShowProductLine(ByVal id As UInt16)
        If Me.familyDictionary.FindKeyEntry(id) = -1 Then
            Throw New InvalidIdException
        End If

        Me.familyListBox.Items.Clear()
        Me.familyListBox.Items.Add(Me.familyDictionary.GetValueFromKey(id))
    End Sub

    ''' <summary>
    ''' Default property, so panel(id) returns a one-element array holding the name for id; an
    ''' unknown id throws InvalidIdException.
    ''' </summary>
    Default Public ReadOnly Property SelectedProductLine(ByVal id As UInt16) As String()
        Get
            If Me.familyDictionary.FindKeyEntry(id) = -1 Then
                Throw New InvalidIdException
            End If

            Dim ar(0) As String
            ar(0) = Me.familyDictionary.GetValueFromKey(id)
            Return ar
        End Get
    End Property


    Public Property Products() As CDictionary(Of UInt16, String)
        Get
            Return Me.familyDictionary
        End Get

        Set(ByVal value As CDictionary(Of UInt16, String))
            Dim i As Integer

            ' Passing Nothing leaves the current table and the combo items unchanged.
            If value Is Nothing Then
                Exit Property
            End If

            ' Both lists are cleared between SuspendLayout and ResumeLayout, so no intermediate
            ' layout pass runs.
            SuspendLayout()

            Me.familyComboBox.Items.Clear()
            familyListBox.Items.Clear()

            ResumeLayout()

            If Not value Is Nothing Then
                ' Combo items are added in dictionary order, so combo index i matches
                ' familyDictionary.Item(i). SelectedProductLineID and SelectedProductPair rely on
                ' this.
                Me.familyDictionary = New CDictionary(Of UInt16, String)(value)
                For i = 0 To Me.familyDictionary.Count - 1
                    Me.familyComboBox.Items.Add(Me.familyDictionary.Item(i).Val)
                Next i

                ' An empty table leaves the combo's enabled state as it was. Only ClearProducts,
                ' ProductLineComboBoxEnabled or the Mode setter turn it off.
                If Me.familyComboBox.Items.Count > 0 Then
                    Me.familyComboBox.Enabled = True
                End If
            End If
        End Set
    End Property


    Public ReadOnly Property SelectedProductLineID() As UInt16
        Get
            If Me.familyComboBox.SelectedIndex = -1 Then
                ' 0 stands for no selection, so a real line with key 0 reads the same as no
                ' choice.
                Return 0
            Else
                Return Me.familyDictionary.Item(Me.familyComboBox.SelectedIndex).Key
            End If
        End Get
    End Property

    Public Property ProjectName() As String
        Get
            Return Me.projectTextBox.Text
        End Get
        Set(ByVal value As String)
            Me.projectTextBox.Text = value
        End Set
    End Property

    Public Property ProductCode() As String
        Get
            ' In VB, Not binds tighter than And, and And binds tighter than Or, so this test reads
            ' (not Insert and not Read) or empty text. The code is returned only in
            ' InsertProductMode or ReadMode and only when the box is not empty; in every other
            ' case the result is Nothing.
            If Not _mode = CloParametersPanelMode.InsertProductMode And Not _mode = CloParametersPanelMode.ReadMode Or _
                String.IsNullOrEmpty(Me.productCodeTextBox.Text) Then
                Return Nothing
            Else
                Return Me.productCodeTextBox.Text
            End If
        End Get
        Set(ByVal value As String)
            ' In FindProductMode the value is discarded, which matches the hidden product code
            ' row.
            If _mode = CloParametersPanelMode.InsertProductMode Or _mode = CloParametersPanelMode.ReadMode Then
                Me.productCodeTextBox.Text = value
            End If
        End Set
    End Property

    Public Property Dimmeration() As Boolean
        Get
            ' Only the Yes button is reported, so when both buttons are unchecked, as after Clear,
            ' the result is False. Setting either button raises DimmerationSelected through
            ' DimmerRadioButton_Checked.
            Return Me.dimYesRadioButton.Checked
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Me.dimYesRadioButton.Checked = True
            Else
                Me.dimNoRadioButton.Checked = True
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(1)> _
    Public Property Mode() As CloParametersPanelMode
        Get
            Return Me._mode
        End Get
        Set(ByVal value As CloParametersPanelMode)
            Me._mode = value

            ' Each branch decides which of slots 2, 12 and 13 hold controls, and hides any control
            ' that leaves the grid before dropping it from the arrays. The last filled slot
            ' becomes 11 in FindProductMode and InsertProductMode and 12 in ReadMode, which moves
            ' the bottom of the vertical divider that PaintLines draws.
            Select Case _mode
                Case CloParametersPanelMode.FindProductMode
                    Me.productCodeTextBox.Visible = False
                    Me.productCodeTextBox.TabStop = False
                    Me.productCodeLabel.Visible = False
                    Me.productCodeHelpLabel.Visible = False
                    ' code to enable effects on row selection
                    Me.controlArray(2) = Nothing
                    ' Emptying slot 2 takes the product code row out of the layout. The slot stays
                    ' reserved, so rows below keep their y positions and PaintLines draws one
                    ' separator above row 3 in place of two.
                    Me.labelArray(2) = Nothing

                    Me.hoursTagLabel.Visible = False
                    Me.CurrPowerTagLabel.Visible = False

                    ' Each control is hidden before its slot is cleared, because once a slot is
                    ' Nothing no later layout pass can reach that control.
                    If Not Me.labelArray(HOURS_CONTROL_INDEX) Is Nothing Then Me.labelArray(HOURS_CONTROL_INDEX).Visible = False
                    If Not Me.labelArray(CURR_POWER_CONTROL_INDEX) Is Nothing Then Me.labelArray(CURR_POWER_CONTROL_INDEX).Visible = False
                    Me.labelArray(HOURS_CONTROL_INDEX) = Nothing
                    Me.labelArray(CURR_POWER_CONTROL_INDEX) = Nothing

                    If Not Me.controlArray(HOURS_CONTROL_INDEX) Is Nothing Then Me.controlArray(HOURS_CONTROL_INDEX).Visible = False
                    If Not Me.controlArray(CURR_POWER_CONTROL_INDEX) Is Nothing Then Me.controlArray(CURR_POWER_CONTROL_INDEX).Visible = False

                    Me.controlArray(HOURS_CONTROL_INDEX) = Nothing
                    Me.controlArray(CURR_POWER_CONTROL_INDEX) = Nothing

                Case CloParametersPanelMode.InsertProductMode
                    Me.productCodeTextBox.Visible = True
                    Me.productCodeTextBox.TabStop = True
                    Me.productCodeLabel.Visible = True
                    Me.productCodeHelpLabel.Visible = True
                    ' code to enable effects on row selection
                    Me.controlArray(2) = Me.productCodeTextBox
                    Me.labelArray(2) = Me.productCodeLabel

                    ' The combo stays usable only when CheckParameters passes, which in this mode
                    ' also needs a product code of at least four characters. Mode already reads
                    ' InsertProductMode here because _mode was assigned first.
                    If Not Me.CheckParameters Then
                        Me.familyComboBox.Enabled = False
                    End If

                    Me.hoursTagLabel.Visible = False
                    Me.CurrPowerTagLabel.Visible = False

                    If Not Me.labelArray(HOURS_CONTROL_INDEX) Is Nothing Then Me.labelArray(HOURS_CONTROL_INDEX).Visible = False
                    If Not Me.labelArray(CURR_POWER_CONTROL_INDEX) Is Nothing Then Me.labelArray(CURR_POWER_CONTROL_INDEX).Visible = False
                    Me.labelArray(HOURS_CONTROL_INDEX) = Nothing
                    Me.labelArray(CURR_POWER_CONTROL_INDEX) = Nothing

                    If Not Me.controlArray(HOURS_CONTROL_INDEX) Is Nothing Then Me.controlArray(HOURS_CONTROL_INDEX).Visible = False
                    If Not Me.controlArray(CURR_POWER_CONTROL_INDEX) Is Nothing Then Me.controlArray(CURR_POWER_CONTROL_INDEX).Visible = False
                    Me.controlArray(HOURS_CONTROL_INDEX) = Nothing
                    Me.controlArray(CURR_POWER_CONTROL_INDEX) = Nothing

                Case CloParametersPanelMode.ReadMode
                    ' Entering ReadMode always resets the solution choice to economic.
                    Me.economicRadioButton.Checked = True
                    Me.efficientRadioButton.Checked = False
                    Me.productCodeTextBox.Visible = True
                    Me.productCodeTextBox.TabStop = True
                    Me.productCodeLabel.Visible = True
                    Me.productCodeHelpLabel.Visible = True
                    ' code to enable effects on row selection
                    Me.controlArray(2) = Me.productCodeTextBox
                    Me.labelArray(2) = Me.productCodeLabel

                    Me.hoursTagLabel.Visible = True
                    Me.CurrPowerTagLabel.Visible = True

                    ' the radiobuttons are not currently disabled during the analysis

                    Me.labelArray(HOURS_CONTROL_INDEX) = Me.hoursLabel
                    ' Slot 13 stays empty even in ReadMode, so no current power row joins the
                    ' grid; only its tag label is made visible above.
                    Me.labelArray(CURR_POWER_CONTROL_INDEX) = Nothing
                    ' I want only special controls to be visible
                    Me.labelArray(HOURS_CONTROL_INDEX).Visible = True

                    Me.controlArray(HOURS_CONTROL_INDEX) = Me.hoursCTextBox
                    Me.controlArray(CURR_POWER_CONTROL_INDEX) = Nothing
                    Me.controlArray(HOURS_CONTROL_INDEX).Visible = True

            End Select

            ' ArrangeLabels places rows using the labelHeight from the previous ArrangeHeight
            ' call. ArrangeHeight then refreshes labelHeight and the base size, and the next
            ' ArrangeLabels pass uses the new height.
            ArrangeLabels()
            ArrangeHeight()
        End Set
    End Property


    Public Property Enec() As Boolean
        Get
            ' Enec is the inverse of voltageCheckBox.
            Return Not voltageCheckBox.Checked
        End Get
        Set(ByVal value As Boolean)
            ' An empty voltage box gets a starting value: "230" when value is True and "110" when
            ' it is False. A box that already has text is kept whatever the value.
            If value And Me.voltageCTextBox.Text = "" Then
                Me.voltageCTextBox.Text = "230"
            ElseIf Me.voltageCTextBox.Text = "" Then
                Me.voltageCTextBox.Text = "110"
            End If
            voltageCheckBox.Checked = Not value
        End Set
    End Property

    Public Property Voltage() As Decimal
        Get
            Return _Voltage
        End Get
        Set(ByVal value As Decimal)
            _Voltage = value
            ' Only the text is rounded, so 229.6 shows "230" while the property still returns
            ' 229.6.
            Me.voltageCTextBox.Text = _Voltage.ToString("0")
        End Set
    End Property


    Public Property Economic() As Boolean
        Get
            Return Me.economicRadioButton.Checked
        End Get

        Set(ByVal value As Boolean)
            Me.economicRadioButton.Checked = value
            ' The efficient button always takes the opposite state, so this setter never leaves
            ' both checked; passing False selects efficient.
            Me.efficientRadioButton.Checked = Not Me.economicRadioButton.Checked
        End Set
    End Property

    Public Sub SetSelectedOpticId(ByVal id As Byte)

        ' Id 0 means no optic and is ignored, so the text stays as it is.
        If id = 0 Then Exit Sub

        ' The id is checked against opticDictionary, but the shown text comes from
        ' opticDescriptionDictionary, so both tables loaded by SetOptics must share their keys.
        ' Before SetOptics runs, both fields are Nothing.
        If Me.opticDictionary.FindKeyEntry(id) = -1 Then
            Throw New InvalidIdException
        End If

        Me.opticsCTextBox.Text = Me.opticDescriptionDictionary.GetValueFromKey(id)
    End Sub

    Public ReadOnly Property OpticDescription(ByVal id As Byte) As String
        Get
            ' Id 0 returns an empty string without reading either table.
            If Not id = 0 Then
                Return Me.opticDescriptionDictionary.GetValueFromKey(id)
            Else
                Return ""
            End If
        End Get
    End Property

    Public Property OpticText() As String
        Get
            Return Me.opticsCTextBox.Text
        End Get
        Set(ByVal value As String)
            Me.opticsCTextBox.Text = value
        End Set
    End Property

    Public ReadOnly Property SelectedOpticID() As Byte
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property SelectedLlmf() As Decimal
        Get
            Return Me._defaultLLMF
        End Get
    End Property


    Public Property SelectedLmf() As Single
        Get
            Return 1
        End Get
        Set(ByVal value As Single)
            Me.lmfCTextBox.Text = value.ToString("0.00")
        End Set
    End Property

    Public Property SelectedTamb() As Integer
        Get
            ' Empty text reads as 0, and text that is not an integer makes Convert.ToInt32 throw
            ' FormatException. The setter relies on the implicit conversion from Integer to
            ' String; the numeric getters below follow the same rules.
            If Me.tAmbNumericCTextBox.Text <> "" Then
                Return Convert.ToInt32(Me.tAmbNumericCTextBox.Text)
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            Me.tAmbNumericCTextBox.Text = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), System.ComponentModel.DefaultValue(1)> _
    Public Property SelectedYearMax() As Integer
        Get
            If Me.yearMaxNumericCTextBox.Text <> "" Then
                Return Convert.ToInt32(Me.yearMaxNumericCTextBox.Text)
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            Me.yearMaxNumericCTextBox.Text = Value
        End Set
    End Property

    Public Sub SetMF(ByVal mf As Single)

    End Sub


    Public Property SelectedHDay() As Integer
        Get
            If Me.hDayNumericCTextBox.Text <> "" Then
                Return Convert.ToInt32(Me.hDayNumericCTextBox.Text)
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            Me.hDayNumericCTextBox.Text = Value
        End Set
    End Property

    Public Property SelectedTColor() As Integer
        Get
            If Me.tColorCTextBox.Text <> "" Then
                Return Convert.ToInt32(Me.tColorCTextBox.Text)
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            ' A value of -1 keeps the current text, so callers can pass it to mean no value.
            If Value <> -1 Then
                Me.tColorCTextBox.Text = Value
            End If
        End Set
    End Property


    Public Property SelectedFlux() As Integer
        Get
            If Me.fluxNumericCTextBox.Text <> "" Then
                Return Convert.ToInt32(Me.fluxNumericCTextBox.Text)
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            Me.fluxNumericCTextBox.Text = Value
        End Set
    End Property

    Public ReadOnly Property OpticDescriptions() As CDictionary(Of Byte, String)
        Get
            Return Me.opticDescriptionDictionary
        End Get
    End Property

    Public ReadOnly Property Optics() As CDictionary(Of Byte, String)
        Get
            Return Me.opticDictionary
        End Get
    End Property

    Public Property ColorTemperatures() As String
        Get
            Return Me.tColorCTextBox.Text
        End Get
        Set(ByVal Value As String)
            Me.tColorCTextBox.Text = Value
        End Set
    End Property

    Public Property HoursLabelTxt() As String
        Get
            ' The caption properties from here on only read or write Text. A title label's
            ' TextChanged moves its help icon through TitleLabel_TextChanged, and a tag label's
            ' TextChanged reruns the full ArrangeLabels.
            Return hoursLabel.Text
        End Get

        Set(ByVal value As String)
            hoursLabel.Text = value

        End Set
    End Property

    Public Property ProductCodeLabelTxt() As String
        Get
            Return productCodeLabel.Text
        End Get

        Set(ByVal value As String)
            productCodeLabel.Text = value

        End Set
    End Property

    Public Property MiLabelTxt() As String
        Get
            Return miLabel.Text
        End Get
        Set(ByVal value As String)
            miLabel.Text = value
        End Set
    End Property

    Public Property CurrPowerLabelTxt() As String
        Get
            Return currPowerLabel.Text
        End Get

        Set(ByVal value As String)
            currPowerLabel.Text = value

        End Set
    End Property

    Public Property DimmerationLabelTxt() As String
        Get
            Return dimmerationLabel.Text
        End Get

        Set(ByVal value As String)
            dimmerationLabel.Text = value
        End Set
    End Property

    Public Property ProjectNameLabelTxt() As String
        Get
            Return projectNameLabel.Text
        End Get
        Set(ByVal value As String)
            projectNameLabel.Text = value
        End Set
    End Property

    Public Property ProductLineLabelTxt() As String
        Get
            Return productLineLabel.Text
        End Get
        Set(ByVal value As String)
            productLineLabel.Text = value
        End Set
    End Property

    Public Property FluxLabelTxt() As String
        Get
            Return fluxLabel.Text
        End Get
        Set(ByVal value As String)
            fluxLabel.Text = value
        End Set
    End Property


    Public Property OpticLabelTxt() As String
        Get
            Return opticLabel.Text
        End Get
        Set(ByVal value As String)
            opticLabel.Text = value
        End Set
    End Property


    Public Property TColorLabelTxt() As String
        Get
            Return tColorLabel.Text
        End Get
        Set(ByVal value As String)
            tColorLabel.Text = value
        End Set
    End Property


    Public Property TAmbLabelTxt() As String
        Get
            Return tAmbLabel.Text
        End Get
        Set(ByVal value As String)
            tAmbLabel.Text = value
        End Set
    End Property


    Public Property YearMaxLabelTxt() As String
        Get
            Return yearMaxLabel.Text
        End Get
        Set(ByVal value As String)
            Me.yearMaxLabel.Text = value
        End Set
    End Property


    Public Property HDayLabelTxt() As String
        Get
            Return hDayLabel.Text
        End Get
        Set(ByVal value As String)
            hDayLabel.Text = value
        End Set
    End Property


    Public Property ManFactorLabelTxt() As String
        Get
            Return Me.maintenanceFactorLabel.Text
        End Get
        Set(ByVal value As String)
            Me.maintenanceFactorLabel.Text = value
        End Set
    End Property

    Public Property IntervalLMFLabelTxt() As String
        Get
            Return Me.intervalLMFLabel.Text
        End Get
        Set(ByVal value As String)
            Me.intervalLMFLabel.Text = value
        End Set
    End Property

    Public Property Co2DescLabelTxt() As String
        Get
            Return Me.co2DescLabel.Text
        End Get
        Set(ByVal value As String)
            Me.co2DescLabel.Text = value
        End Set
    End Property

    Public Property HoursLabelTxtTag() As String
        Get
            Return hoursTagLabel.Text
        End Get
        Set(ByVal value As String)
            hoursTagLabel.Text = value

        End Set
    End Property

    Public Property HDayLabelTxtTag() As String
        Get
            Return Me.hDayTagLabel.Text
        End Get
        Set(ByVal value As String)
            ' The value is wrapped in brackets, so setting "h/day" reads back as "[h/day]". The
            ' wider text can enlarge the tag column through TagLabel_TextChanged.
            Me.hDayTagLabel.Text = "[" + value + "]"
        End Set
    End Property

    Public Property YearLabelTxtTag() As String
        Get
            Return yearMaxTagLabel.Text
        End Get
        Set(ByVal value As String)
            yearMaxTagLabel.Text = "[" + value + "]"
        End Set
    End Property

    Public Property ProductLineComboBoxEnabled() As Boolean
        Get
            Return Me.familyComboBox.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' The Products setter, ClearProducts and the Mode setter also write this same Enabled
            ' flag.
            Me.familyComboBox.Enabled = value
        End Set
    End Property

    Public Property PreferredSolutionLabelTxt() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property VoltageLabelTxt() As String
        Get
            Return Me.voltageLabel.Text
        End Get
        Set(ByVal value As String)
            Me.voltageLabel.Text = value
        End Set
    End Property

    Public Property VoltageCheckBoxTxt() As String
        Get
            Return Me.voltageCheckBox.Text
        End Get
        Set(ByVal value As String)
            Me.voltageCheckBox.Text = value
        End Set
    End Property

    Public Property YesDimmerationTxt() As String
        Get
            Return Me.dimYesRadioButton.Text
        End Get
        Set(ByVal value As String)
            Me.dimYesRadioButton.Text = value
        End Set
    End Property

    Public Property NoDimmerationTxt() As String
        Get
            Return Me.dimNoRadioButton.Text
        End Get
        Set(ByVal value As String)
            Me.dimNoRadioButton.Text = value
        End Set
    End Property

    Public Property EconomicSolutionTxt() As String
        Get
            Return Me.economicRadioButton.Text
        End Get
        Set(ByVal value As String)
            Me.economicRadioButton.Text = value
        End Set
    End Property

    Public Property EfficientSolutionTxt() As String
        Get
            Return Me.efficientRadioButton.Text
        End Get
        Set(ByVal value As String)
            Me.efficientRadioButton.Text = value
        End Set
    End Property


    ''' <summary>
    ''' The constructor defines the 14 row slots from top to bottom: projectName, productLine,
    ''' product code (filled by Mode), optic, tColor, flux, tAmb, yearMax, hDay, maintenanceFactor,
    ''' voltage, dimmeration, then hours and current power (filled by Mode). controlArray leaves
    ''' slots 9 and 10 empty because ArrangeLabels places the lmf, mi, voltage and co2 boxes itself,
    ''' below row 8.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Sequence of special controls (consecutive entries)
        labelArray = New Label() {Me.projectNameLabel, _
                                  Me.productLineLabel, _
                                  Nothing, _
                                  Me.opticLabel, _
                                  Me.tColorLabel, _
                                  Me.fluxLabel, _
                                  Me.tAmbLabel, _
                                  Me.yearMaxLabel, _
                                  Me.hDayLabel, _
                                  Me.maintenanceFactorLabel, _
                                  Me.voltageLabel, _
                                  Me.dimmerationLabel, _
                                  Nothing, _
                                  Nothing}

        ' Sequence of special controls (consecutive entries)
        controlArray = New Control() {Me.projectTextBox, _
                                    Me.familyListBox, _
                                    Nothing, _
                                    Me.opticsCTextBox, _
                                    Me.tColorCTextBox, _
                                    Me.fluxNumericCTextBox, _
                                    Me.tAmbNumericCTextBox, _
                                    Me.yearMaxNumericCTextBox, _
                                    Me.hDayNumericCTextBox, _
                                    Nothing, _
                                    Nothing, _
                                    Me.dimmerationPanel, _
                                    Nothing, _
                                    Nothing}


        ' All help labels needs resize at they size
        Me.productLineHelpLabel.Size = TextRenderer.MeasureText(Me.productLineHelpLabel.Text, Me.productLineHelpLabel.Font)
        ' Each help label is sized to its own text. ArrangeHelpTooltipLabels only moves these
        ' labels later and never resizes them.
        Me.fluxHelpLabel.Size = TextRenderer.MeasureText(Me.fluxHelpLabel.Text, Me.fluxHelpLabel.Font)
        Me.tAmbHelpLabel.Size = TextRenderer.MeasureText(Me.tAmbHelpLabel.Text, Me.tAmbHelpLabel.Font)
        Me.hDayHelpLabel.Size = TextRenderer.MeasureText(Me.hDayHelpLabel.Text, Me.hDayHelpLabel.Font)
        Me.yearMaxHelpLabel.Size = TextRenderer.MeasureText(Me.yearMaxHelpLabel.Text, Me.yearMaxHelpLabel.Font)
        Me.manFactorHelpLabel.Size = TextRenderer.MeasureText(Me.manFactorHelpLabel.Text, Me.manFactorHelpLabel.Font)
        Me.tColorHelpLabel.Size = TextRenderer.MeasureText(Me.tColorHelpLabel.Text, Me.tColorHelpLabel.Font)
        Me.voltageHelpLabel.Size = TextRenderer.MeasureText(Me.voltageHelpLabel.Text, Me.voltageHelpLabel.Font)
        Me.productCodeHelpLabel.Size = TextRenderer.MeasureText(Me.productCodeHelpLabel.Text, Me.productCodeHelpLabel.Font)
        Me.currPowerHelpLabel.Size = TextRenderer.MeasureText(Me.currPowerHelpLabel.Text, Me.currPowerHelpLabel.Font)

        ' Double buffering cuts flicker from the painted separators.
        DoubleBuffered = True

        ' ResizeRedraw forces a full repaint on every resize, so separators drawn for the old size
        ' do not remain.
        ResizeRedraw = True

        ArrangeLabels()
        controlLoaded = True
        prevSize = Me.Size

    End Sub

    Public Sub ClearProducts()
        ' The combo is emptied and disabled, but familyDictionary is kept, so Products must be set
        ' again before a selection maps back to a line.
        Me.familyComboBox.Items.Clear()
        Me.familyComboBox.Enabled = False
    End Sub


    Public Sub Clear()
        ' Unchecking the dimming buttons raises DimmerationSelected for each button whose state
        ' changes. The mi and lmf boxes are refilled from the stored values, not left blank.
        ClearProducts()
        Me.projectTextBox.Text = ""
        Me.productCodeTextBox.Text = ""
        Me.hoursCTextBox.Text = ""
        Me.currPowerCTextBox.Text = ""
        Me.miCTextBox.Text = Me.MF_Anni.ToString("0")
        Me.lmfCTextBox.Text = Me._LMF.ToString("0.00")
        Me.voltageCheckBox.Checked = False
        Me.currPowerCTextBox.Text = LanguageStrings.StrNoAvailable(LanguageStrings.CurrentLanguage)
        SetLedHours(-1)
        Me.dimYesRadioButton.Checked = False
        Me.dimNoRadioButton.Checked = False
        Me.economicRadioButton.Checked = False
        Me.efficientRadioButton.Checked = False
    End Sub


    Public Function CheckParameters() As Boolean
        ' With VB precedence, this requires a non-empty project name, an enabled combo, and then
        ' either FindProductMode, ReadMode, or InsertProductMode with a code of at least
        ' PRODUCT_CODE_MIN_LEN characters. And and Or do not short-circuit, so every part is
        ' evaluated. For example, InsertProductMode with name "P1", an enabled combo and code "AB"
        ' returns False.
        If Me.projectTextBox.Text <> "" And familyComboBox.Enabled And _
            (Me.Mode = CloParametersPanelMode.FindProductMode Or Me.Mode = CloParametersPanelMode.ReadMode Or _
             Me.Mode = CloParametersPanelMode.InsertProductMode And Me.productCodeTextBox.Text.Length >= PRODUCT_CODE_MIN_LEN) Then
            Return True
        End If
        Return False
    End Function

    Public Sub SetOptics(ByVal optic As CDictionary(Of Byte, String), ByVal description As CDictionary(Of Byte, String))

        ' If either table is Nothing, both current tables stay as they were.
        If optic Is Nothing Or description Is Nothing Then Exit Sub

        ' The tables are rebuilt while WM_SETREDRAW suspends painting of the control. Reading
        ' Handle creates the window handle if it does not exist yet.
        NativeMethods.SendMessage(Me.Handle, NativeMethods.WM_SETREDRAW, False, 0)

        Me.opticDictionary = New CDictionary(Of Byte, String)(optic)
        Me.opticDescriptionDictionary = New CDictionary(Of Byte, String)(description)

        NativeMethods.SendMessage(Me.Handle, NativeMethods.WM_SETREDRAW, True, 0)

    End Sub

#Region "Private methods"

    ''' <summary>
    ''' Clamps value into [Minimum, Maximum] before assigning it, because NumericUpDown.Value throws
    ''' ArgumentOutOfRangeException outside that range. For example, with limits 0 to 100, 150
    ''' becomes 100 and -5 becomes 0.
    ''' </summary>
    Private Shared Sub SetNumericUpDownValue(ByVal nud As NumericUpDown, ByVal value As Decimal)
        If value < nud.Minimum Then
            value = nud.Minimum
        ElseIf value > nud.Maximum Then
            value = nud.Maximum
        End If

        nud.Value = value
    End Sub

    ''' <summary>
    ''' Draws a horizontal separator between consecutive present rows and one vertical divider at
    ''' the right edge of row 0's title, running from row 0's top to the bottom of the last filled
    ''' row.
    ''' </summary>
    Private Sub PaintLines(ByVal g As Graphics)
        Dim lastActiveLabelIndex As Integer = 0
        ' Finds the last filled label slot. Rows after it get no separator, and the vertical line
        ' stops at its bottom.
        For i As Integer = labelArray.Length - 1 To 0 Step -1
            If Not labelArray(i) Is Nothing Then
                lastActiveLabelIndex = i
                Exit For
            End If
        Next

        Dim y As Integer
        ' draw all horizontal lines between the rows
        For i As Integer = 0 To lastActiveLabelIndex - 1
            ' if the label in next row is not visible
            ' the line must be drawed befor the entry row
            If i + 1 < labelArray.Length And labelArray(i + 1) Is Nothing Then Continue For
            ' otherwise after the entry row
            If Not labelArray(i) Is Nothing Then y = labelArray(i).Location.Y + labelArray(i).Height + labelArray(i).Margin.Vertical Else y = labelArray(i + 1).Location.Y - 1
            ' If slot i+1 is empty, the pass is skipped. If slot i is empty, the line goes one
            ' pixel above row i+1; otherwise it goes just below row i plus its vertical margin. In
            ' FindProductMode slot 2 is empty, so i=1 is skipped and i=2 draws at row 3's y minus
            ' 1, which leaves one line between rows 1 and 3.
            g.DrawLine(Pens.LightGray, New Point(0, y), New Point(Me.Width, y))
        Next i

        ' draw one vertical divider after the title column
        g.DrawLine(Pens.LightGray, New Point(labelArray(0).Width + labelArray(0).Location.X, labelArray(0).Location.Y), New Point(labelArray(0).Width + labelArray(0).Location.X, labelArray(lastActiveLabelIndex).Location.Y + labelArray(lastActiveLabelIndex).Height))
    End Sub

    ''' <summary>
    ''' Declared without Overrides, so it hides Control.Size. Assignments through a variable typed
    ''' as this panel store the request and let ArrangeHeight round the height to whole rows.
    ''' Assignments through a Control or UserControl reference set the base size directly.
    ''' </summary>
    Public Property Size() As Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As Size)
            requestSize = value
            ArrangeHeight()
        End Set
    End Property


#End Region

    Private Sub EconomicRadioButton_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles economicRadioButton.TextChanged
        Dim efficientX As Integer

        ' Keeps at least 10 px between the two solution buttons. When the economic button's right
        ' edge plus 10 reaches the efficient button's x, the efficient button moves there;
        ' otherwise it returns to x 211. For example, economic at 0 with width 150 gives 160,
        ' which is less than 211, so it goes to 211; width 220 gives 230, so it goes to 230.
        efficientX = Me.economicRadioButton.Width + Me.economicRadioButton.Location.X + 10
        If efficientX >= Me.efficientRadioButton.Location.X Then
            Me.efficientRadioButton.Location = New Point(efficientX, Me.efficientRadioButton.Location.Y)
        Else
            Me.efficientRadioButton.Location = New Point(211, Me.efficientRadioButton.Location.Y)
        End If
    End Sub

    Private Sub ArrangeHeight()

        Dim lastActiveLabelIndex As Integer
        ' Returns early while either array does not exist yet.
        If Me.labelArray Is Nothing Or Me.controlArray Is Nothing Then Exit Sub

        For lastActiveLabelIndex = labelArray.Length - 1 To 0 Step -1
            If Not labelArray(lastActiveLabelIndex) Is Nothing Then
                Exit For
            End If
        Next lastActiveLabelIndex

        ' The row count used is always the full array length, hidden slots included, so a hidden
        ' slot still takes a row's height.
        lastActiveLabelIndex = labelArray.Length - 1

        ' Spreads the requested height, minus one pixel per boundary, evenly over the rows and
        ' rounds up. A request of 400 gives ceiling((400-13)/14) = 28 and a base height of 14*28 +
        ' 13 = 405, so the control can end up slightly taller than requested.
        labelHeight = Math.Ceiling((Me.requestSize.Height - lastActiveLabelIndex * LINE_PX_SIZE) / (lastActiveLabelIndex + 1))
        MyBase.Size = New Size(Me.requestSize.Width, (lastActiveLabelIndex + 1) * labelHeight + lastActiveLabelIndex * LINE_PX_SIZE)
    End Sub

    ''' <summary>
    ''' Steps run in this order: fonts, title labels, the controls in the arrays, the lmf, mi,
    ''' voltage and co2 boxes with their labels, then the tag labels. Later steps read sizes and
    ''' locations written by earlier ones.
    ''' </summary>
    Private Sub ArrangeLabels()

        Dim i As Integer
        Dim tmpSize As Size
        Dim tagWidth As Integer
        Dim titleWidth As Integer
        Dim lmfWidth As Integer
        Dim lastActiveLabelIndex As Integer
        Dim y As Integer
        Dim fntCtrl As Font
        Dim fntBoldCtrl As Font
        Dim Margins As Integer


        ' find the width and the height of all controls
        If Me.labelArray Is Nothing Or Me.controlArray Is Nothing Then Exit Sub

        ' The title column takes half the width, rounded down, so 501 px gives 250.
        titleWidth = Math.Floor(Me.Width / 2)

        ' Ensure appropriate font is used.
        Using g As Graphics = CreateGraphics()

            Dim maxFontSize As Single = 16
            Dim minFontSize As Single = 6
            tmpSize = New Size(titleWidth, labelHeight - 10)
            ' Asks MainForm.GetAppropriateFont for a font between 6 and 16 points that fits the
            ' sample "P" in a box one title column wide and 10 px shorter than a row, starting
            ' from the combo box font.
            fntCtrl = MainForm.GetAppropriateFont(minFontSize, maxFontSize, tmpSize, "P", Me.familyComboBox.Font, Nothing)
        End Using

        ' ... and apply it to all control
        For Each ctrl As Control In Me.controlArray
            If Not ctrl Is Nothing Then
                ctrl.Font = fntCtrl
            End If
        Next

        ' ... and apply it to all required control
        fntBoldCtrl = New Font(fntCtrl, FontStyle.Bold)

        ' The lmf, mi, co2 and voltage boxes share one bold-italic font, and the hours and current
        ' power boxes use bold.
        Me.lmfCTextBox.Font = New Font(fntCtrl, FontStyle.Bold Or FontStyle.Italic)
        Me.miCTextBox.Font = Me.lmfCTextBox.Font
        Me.co2CTextBox.Font = Me.lmfCTextBox.Font
        Me.voltageCTextBox.Font = Me.lmfCTextBox.Font


        Me.hoursCTextBox.Font = fntBoldCtrl

        Me.currPowerCTextBox.Font = fntBoldCtrl

        Me.lmfLabel.Font = fntCtrl
        Me.intervalLMFLabel.Font = fntCtrl
        Me.miLabel.Font = fntCtrl
        Me.co2DescLabel.Font = fntCtrl
        Me.co2Label.Font = fntCtrl
        Me.voltaLabel.Font = fntCtrl

        Me.yearMaxTagLabel.Font = fntCtrl
        Me.hDayTagLabel.Font = fntCtrl
        Me.fluxTagLabel.Font = fntCtrl
        Me.tAmbTagLabel.Font = fntCtrl


        Me.dimYesRadioButton.Font = fntCtrl
        Me.dimNoRadioButton.Font = fntCtrl

        Me.voltageCheckBox.Font = fntCtrl

        Me.tColorTagLabel.Font = fntCtrl

        Me.hoursTagLabel.Font = fntCtrl
        Me.CurrPowerTagLabel.Font = fntCtrl
        ' The wider of the mi and lmf unit labels sets the width of all four unit labels next to
        ' those boxes.
        lmfWidth = Math.Max(miLabel.PreferredWidth, lmfLabel.PreferredWidth)
        ' The widest tag text is reserved to the right of every input, so all tags line up in one
        ' column.
        tagWidth = Math.Max(yearMaxTagLabel.PreferredWidth, _
                        Math.Max(hDayTagLabel.PreferredWidth, _
                        Math.Max(fluxTagLabel.PreferredWidth, _
                        Math.Max(tAmbTagLabel.PreferredWidth, _
                        Math.Max(hoursTagLabel.PreferredWidth, _
                        Math.Max(Me.CurrPowerTagLabel.PreferredWidth, _
                        tColorTagLabel.PreferredWidth))))))

        For i = 0 To labelArray.Length - 1
            If labelArray(i) Is Nothing Then Continue For
            labelArray(i).Width = titleWidth
            labelArray(i).Height = labelHeight
            ' Row i starts at i*(labelHeight+1), taken only from the slot index. With labelHeight
            ' 28, row 3 starts at 87 whether or not row 2 is present.
            y = i * (labelArray(i).Height + LINE_PX_SIZE)
            labelArray(i).Location = New Point(0, y)
            labelArray(i).TextAlign = ContentAlignment.MiddleLeft
        Next i

        ' devono essere riallineate sempre
        ' arrange all special controls position

        lastActiveLabelIndex = 0
        For i = labelArray.Length - 1 To 0 Step -1
            If Not labelArray(i) Is Nothing Then
                lastActiveLabelIndex = i
                Exit For
            End If
        Next


        ' Recalculate margin to have correct combobox control
        ' size

        For i = 0 To controlArray.Length - 1
            If Not controlArray(i) Is Nothing Then
                ' Centres the control vertically in its row. VB's / returns a Double that rounds
                ' to Integer on assignment with banker's rounding, so (28-23)/2 = 2.5 becomes 2.
                Margins = (labelHeight - controlArray(i).Height) / 2

                ' Inputs start at titleWidth+25 and leave room for the tag column and a 40 px gap.
                ' With titleWidth 250 and tagWidth 60, a control is 150 px wide at x 275.
                controlArray(i).Width = titleWidth - tagWidth - 40
                ' Slots 0 to 10 and the hours slot sit at the centred y, and the later slots sit
                ' one pixel lower.
                If i <= 10 Or i = HOURS_CONTROL_INDEX Then
                    controlArray(i).Location = New Point(titleWidth + 25, i * (labelHeight + LINE_PX_SIZE) + Margins)
                Else
                    controlArray(i).Location = New Point(titleWidth + 25, i * (labelHeight + LINE_PX_SIZE) + Margins + 1)
                End If

                If IsPanelControl(controlArray(i)) Then
                    ' Panels take the size of the slot 0 control, which this loop has already
                    ' sized.
                    controlArray(i).Size = controlArray(0).Size
                End If

            End If
        Next i

        ' Without the product code row, the product line list grows to 56 px and drops 12 px into
        ' slot 2's empty space; with the row it is 28 px high. The loop above has just reset the
        ' list's location from slot 1, so the 12 px shift does not build up across calls.
        If controlArray(2) Is Nothing Then
            Me.familyListBox.Height = 56
            Me.familyListBox.Location = New Point(Me.familyListBox.Location.X, Me.familyListBox.Location.Y + 12)
        Else
            Me.familyListBox.Height = 28
            Me.familyListBox.Location = New Point(Me.familyListBox.Location.X, Me.familyListBox.Location.Y)
        End If

        Margins = (labelHeight - Me.familyListBox.Height) / 2


        ' Yes sits at the dimming panel's top left, and No sits 25 px to its right.
        Me.dimYesRadioButton.Location = New Point(0, 1)

        Me.dimNoRadioButton.Location = New Point(Me.dimYesRadioButton.Location.X + Me.dimYesRadioButton.Width + 25, Me.dimYesRadioButton.Location.Y)

        ' Help icons are placed from the title label positions set above.
        ArrangeHelpTooltipLabels()

        Me.lmfLabel.Size = New Size(lmfWidth, Me.lmfCTextBox.Height)
        Me.miLabel.Size = New Size(lmfWidth, Me.miCTextBox.Height)
        Me.co2Label.Size = New Size(lmfWidth, Me.co2CTextBox.Height)
        Me.voltaLabel.Size = New Size(lmfWidth, Me.voltageCTextBox.Height)


        ' The lmf box is aligned with the input column and placed one box height plus 5 px below
        ' row 8's control. The voltage box is stacked the same way below it.
        Me.lmfCTextBox.Location = New Point(controlArray(0).Location.X, controlArray(8).Location.Y + Me.lmfCTextBox.Height + 1 + 4)

        ' gap interval 
        Me.miCTextBox.Location = New Point(Me.lmfCTextBox.Location.X + Me.lmfCTextBox.Width + Me.lmfLabel.Width + Me.intervalLMFLabel.Width + 65 + 22, Me.lmfCTextBox.Location.Y)


        ' gap interval 
        Me.voltageCTextBox.Location = New Point(controlArray(0).Location.X, Me.lmfCTextBox.Location.Y + Me.lmfCTextBox.Height + 1 + 4)

        ' The co2 box uses the same x offset as the mi box on the row above: box width plus
        ' lmfLabel width plus interval label width plus 87 px.
        Me.co2CTextBox.Location = New Point(Me.voltageCTextBox.Location.X + Me.voltageCTextBox.Width + Me.lmfLabel.Width + Me.intervalLMFLabel.Width + 65 + 22, Me.voltageCTextBox.Location.Y)


        ' gap interval 
        Me.lmfLabel.Location = New Point(Me.lmfCTextBox.Location.X + Me.lmfCTextBox.Width + 5, Me.lmfCTextBox.Location.Y)

        ' The interval label sits 80 px to the right of the lmf unit label. co2DescLabel uses the
        ' same x on the voltage row, so the two descriptions line up.
        Me.intervalLMFLabel.Location = New Point(Me.lmfLabel.Location.X + Me.lmfLabel.Width + 80, Me.lmfLabel.Location.Y)


        Me.miLabel.Location = New Point(Me.miCTextBox.Location.X + Me.miCTextBox.Width + 10, Me.miCTextBox.Location.Y)

        ' gap interval
        Me.voltaLabel.Location = New Point(Me.voltageCTextBox.Location.X + Me.voltageCTextBox.Width + 5, Me.voltageCTextBox.Location.Y)

        Me.co2DescLabel.Location = New Point(Me.lmfLabel.Location.X + Me.lmfLabel.Width + 80, Me.voltageCTextBox.Location.Y)

        Me.co2Label.Location = New Point(Me.co2CTextBox.Location.X + Me.co2CTextBox.Width + 10, Me.co2CTextBox.Location.Y)


        'intervallo tag
        Me.yearMaxTagLabel.Location = New Point(Me.yearMaxNumericCTextBox.Location.X + Me.yearMaxNumericCTextBox.Width + 10, Me.yearMaxNumericCTextBox.Location.Y)
        ' Each tag label sits 10 px to the right of its box, with the box's height and the shared
        ' tagWidth.
        Me.hDayTagLabel.Location = New Point(Me.hDayNumericCTextBox.Location.X + Me.hDayNumericCTextBox.Width + 10, Me.hDayNumericCTextBox.Location.Y)
        Me.fluxTagLabel.Location = New Point(Me.fluxNumericCTextBox.Location.X + Me.fluxNumericCTextBox.Width + 10, Me.fluxNumericCTextBox.Location.Y)
        Me.tAmbTagLabel.Location = New Point(Me.tAmbNumericCTextBox.Location.X + Me.tAmbNumericCTextBox.Width + 10, Me.tAmbNumericCTextBox.Location.Y)
        Me.tColorTagLabel.Location = New Point(Me.tColorCTextBox.Location.X + Me.tColorCTextBox.Width + 10, Me.tColorCTextBox.Location.Y)
        Me.hoursTagLabel.Location = New Point(Me.hoursCTextBox.Location.X + Me.hoursCTextBox.Width + 10, Me.hoursCTextBox.Location.Y)
        Me.yearMaxTagLabel.Size = New Size(tagWidth, Me.yearMaxNumericCTextBox.Height)
        Me.hDayTagLabel.Size = New Size(tagWidth, Me.hDayNumericCTextBox.Height)
        Me.fluxTagLabel.Size = New Size(tagWidth, Me.fluxNumericCTextBox.Height)
        Me.tAmbTagLabel.Size = New Size(tagWidth, Me.tAmbNumericCTextBox.Height)
        Me.tColorTagLabel.Size = New Size(tagWidth, Me.tColorCTextBox.Height)
        Me.hoursTagLabel.Size = New Size(tagWidth, Me.hoursCTextBox.Height)
        ' Invalidate so the separators repaint at the new row positions.
        Me.Invalidate()

    End Sub

    Private Function IsPanelControl(ByVal c As Control) As Boolean
        ' These panels are stretched to the slot 0 size in place of the generic input width.
        Return c Is Me.dimmerationPanel Or _
                c Is Me.preferredSolutionPanel
    End Function

    Private Sub ArrangeHelpTooltipLabels()
        ' Each help icon sits at its title's x plus the measured text width minus 5 px, one pixel
        ' below the title's top. A title at x 0 whose text is 120 px wide puts its icon at 115.
        Me.productLineHelpLabel.Location = New Point(Me.productLineLabel.Location.X + TextRenderer.MeasureText(Me.productLineLabel.Text, Me.productLineLabel.Font).Width - 5, Me.productLineLabel.Location.Y + 1)

        Me.fluxHelpLabel.Location = New Point(Me.fluxLabel.Location.X + TextRenderer.MeasureText(Me.fluxLabel.Text, Me.fluxLabel.Font).Width - 5, Me.fluxLabel.Location.Y + 1)

        Me.tColorHelpLabel.Location = New Point(Me.tColorLabel.Location.X + TextRenderer.MeasureText(Me.tColorLabel.Text, Me.tColorLabel.Font).Width - 5, Me.tColorLabel.Location.Y + 1)

        Me.tAmbHelpLabel.Location = New Point(Me.tAmbLabel.Location.X + TextRenderer.MeasureText(Me.tAmbLabel.Text, Me.tAmbLabel.Font).Width - 5, Me.tAmbLabel.Location.Y + 1)

        Me.hDayHelpLabel.Location = New Point(Me.hDayLabel.Location.X + TextRenderer.MeasureText(Me.hDayLabel.Text, Me.hDayLabel.Font).Width - 5, Me.hDayLabel.Location.Y + 1)

        Me.yearMaxHelpLabel.Location = New Point(Me.yearMaxLabel.Location.X + TextRenderer.MeasureText(Me.yearMaxLabel.Text, Me.yearMaxLabel.Font).Width - 5, Me.yearMaxLabel.Location.Y + 1)

        Me.manFactorHelpLabel.Location = New Point(Me.maintenanceFactorLabel.Location.X + TextRenderer.MeasureText(Me.maintenanceFactorLabel.Text, Me.maintenanceFactorLabel.Font).Width - 5, Me.maintenanceFactorLabel.Location.Y + 1)

        Me.dimHelpLabel.Location = New Point(Me.dimmerationLabel.Location.X + TextRenderer.MeasureText(Me.dimmerationLabel.Text, Me.dimmerationLabel.Font).Width - 5, Me.dimmerationLabel.Location.Y + 1)

        Me.voltageHelpLabel.Location = New Point(Me.voltageLabel.Location.X + TextRenderer.MeasureText(Me.voltageLabel.Text, Me.voltageLabel.Font).Width - 5, Me.voltageLabel.Location.Y + 1)

        Me.productCodeHelpLabel.Location = New Point(Me.productCodeLabel.Location.X + TextRenderer.MeasureText(Me.productCodeLabel.Text, Me.productCodeLabel.Font).Width - 5, Me.productCodeLabel.Location.Y + 1)

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)

        ' A zero width or height skips painting the lines, because Bitmap rejects zero dimensions.
        If Width <> 0 And Height <> 0 Then
            If Not Me.offScreenBmp Is Nothing Then
                Me.offScreenBmp.Dispose()
            End If
            ' A new bitmap starts fully transparent, so after PaintLines only the lines cover the
            ' background painted by the base call.
            offScreenBmp = New Bitmap(Me.Width, Me.Height, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)

            Using g As Graphics = Graphics.FromImage(offScreenBmp)
                PaintLines(g)

            End Using

            e.Graphics.DrawImage(offScreenBmp, 0, 0)
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Clears the WS_CLIPCHILDREN style bit (0x02000000), so this control's painting is not
            ' clipped away from the areas under its child controls.
            cp.Style = cp.Style And Not &H2000000
            Return cp
        End Get
    End Property

#Region "Event Management"

    ''' <summary>
    ''' This handler also runs for the button that loses its check, so one switch raises
    ''' DimmerationSelected for both buttons, each time with the Yes button's Checked state.
    ''' </summary>
    Private Sub DimmerRadioButton_Checked(ByVal sender As Object, ByVal e As System.EventArgs) Handles dimNoRadioButton.CheckedChanged, dimYesRadioButton.CheckedChanged
        Dim value As Boolean = False

        If Me.dimYesRadioButton.Checked Then
            value = True
        End If

        RaiseEvent DimmerationSelected(Me, New BooleanFieldSelectedEventArgs(value))

    End Sub

#Region "Help tooltip management"

    ''' <summary>
    ''' Each help icon sets its tooltip text on mouse enter, so the text follows
    ''' LanguageStrings.CurrentLanguage at hover time, not at construction.
    ''' </summary>
    Private Sub dimHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dimHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrDimmerationToolTip(LanguageStrings.CurrentLanguage))

    End Sub

    Private Sub yearMaxHelpLabel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yearMaxHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrYearMaxToolTip(LanguageStrings.CurrentLanguage))

    End Sub


    Private Sub tColorHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tColorHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrTColorToolTip(LanguageStrings.CurrentLanguage))

    End Sub

    Private Sub productLineHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles productLineHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrProductLineToolTip(LanguageStrings.CurrentLanguage))
    End Sub

    Private Sub preferredSolutionHelpLabel_Move(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As Control = CType(sender, Control)

    End Sub

    Private Sub productCodeHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles productCodeHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrProductCodeToolTip(LanguageStrings.CurrentLanguage))
    End Sub

    Private Sub voltageHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles voltageHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrVoltageToolTip(LanguageStrings.CurrentLanguage))
    End Sub

    Private Sub hDayHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hDayHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrHDayToolTip(LanguageStrings.CurrentLanguage))
    End Sub

    Private Sub fluxHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fluxHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrFluxToolTip(LanguageStrings.CurrentLanguage))
    End Sub

    Private Sub tAmbHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tAmbHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrTAmbToolTip(LanguageStrings.CurrentLanguage))
    End Sub

    Private Sub manFactorHelpLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles manFactorHelpLabel.MouseEnter
        Dim ctrl As Control = CType(sender, Control)

        ToolTip1.SetToolTip(ctrl, LanguageStrings.StrMaintenanceFactorToolTip(LanguageStrings.CurrentLanguage))
    End Sub
#End Region

#End Region

    Private Sub TitleLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tAmbLabel.TextChanged, opticLabel.TextChanged, fluxLabel.TextChanged, hDayLabel.TextChanged, productLineLabel.TextChanged, maintenanceFactorLabel.TextChanged, yearMaxLabel.TextChanged, tColorLabel.TextChanged, projectNameLabel.TextChanged, productCodeLabel.TextChanged, dimmerationLabel.TextChanged, hoursLabel.TextChanged, currPowerLabel.TextChanged, voltageLabel.TextChanged
        ' Help icon positions depend only on the title text widths, so only the help labels are
        ' moved again.
        ArrangeHelpTooltipLabels()
    End Sub

    Private Sub TagLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fluxTagLabel.TextChanged, tAmbTagLabel.TextChanged, yearMaxTagLabel.TextChanged, hDayTagLabel.TextChanged, tColorTagLabel.TextChanged, hoursTagLabel.TextChanged, CurrPowerTagLabel.TextChanged
        ' A tag text change can change tagWidth, which drives every input width and tag position,
        ' so the full layout runs again.
        ArrangeLabels()
    End Sub

End Class
