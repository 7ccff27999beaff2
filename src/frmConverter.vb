' Runs a Pocket PC converter form. Radio buttons pick a mode: USD to a currency, a currency to
' USD, US to metric, metric to US, or temperature. Each mode's CheckedChanged handler fills
' cmbConverter. Editing the value or changing the combo selection then runs ApplyConversion, which
' sends the input to the matching routine on one shared Conversion object. That routine writes the
' rounded result to txtCovertedValue and a note to lblNote. Load restores the last radio caption,
' combo text and input from Common.DeserializeObject, and Closing passes them back to
' Common.SerializeObject, both keyed by the form's Text.
Imports PocketPCLibrary
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms

Public Class frmConverter
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Snapshot of the form's state, saved on close and restored on load. RadialButton holds the
    ''' caption of the checked radio button, ComboBox the combo's displayed text, and TextBox the
    ''' raw input text.
    ''' </summary>
    Public Structure UnitConversion
        Public RadialButton As String
        Public ComboBox As String
        Public TextBox As String
    End Structure

    ''' <summary>
    ''' Appended as a second note line only by xCurrencytoUSD, separated from the rate line by
    ''' vbCrLf.
    ''' </summary>
    Const AS_ON_DATE As String = "as on Dec/2005"
    ''' <summary>
    ''' Number of decimal digits kept by every Math.Round on results and rates, so 25.4000000001
    ''' displays as 25.4.
    ''' </summary>
    Const PRECISION As Integer = 5

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Member Variable "

    ''' <summary>
    ''' Currency table bound to the combo in the currency modes. It must supply Name, Rate and
    ''' Currency columns, and it needs a sort order so that Find can search it by displayed name.
    ''' </summary>
    Private gCountryCurrencyView As DataView
    ''' <summary>
    ''' One converter instance shared by every conversion routine on this form.
    ''' </summary>
    Private gConversion As New Conversion
    ''' <summary>
    ''' State deserialized in Load. Closing compares against it so that an unchanged state is not
    ''' serialized again.
    ''' </summary>
    Private gPreserve As UnitConversion
#End Region

#Region " Properties "

    ''' <summary>
    ''' Must be assigned before the form loads, because restoring a currency mode in Load binds the
    ''' combo to this view at once.
    ''' </summary>
    Public Property CountryCurrencyView() As DataView
        Get
            Return gCountryCurrencyView
        End Get
        Set(ByVal Value As DataView)
            gCountryCurrencyView = Value
        End Set
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Order matters: UStoMetric maps each list position to a Conversion method by index, so
    ''' position 9 "acres to hectares" calls Acres_Hectares. DataSource is cleared first because
    ''' Items cannot be edited while the combo is data-bound. After refilling, no entry is selected,
    ''' so SelectedIndex is -1.
    ''' </summary>
    Private Sub FillCombo_UStoMetric()
        'copy values into the combo
        cmbConverter.DataSource = Nothing
        cmbConverter.Items.Clear()
        cmbConverter.Items.Add("inches to milimeters")
        cmbConverter.Items.Add("inches to centimeters")
        cmbConverter.Items.Add("inches to meters")
        cmbConverter.Items.Add("feet to meters")
        cmbConverter.Items.Add("yards to meters")
        cmbConverter.Items.Add("milies to kilometers")
        cmbConverter.Items.Add("sq. inches to sq. centimeters")
        cmbConverter.Items.Add("sq. feet to sq. meters")
        cmbConverter.Items.Add("sq. yards to sq. meters")
        cmbConverter.Items.Add("acres to hectares")
        cmbConverter.Items.Add("sq. miles to sq. kilometers")
        cmbConverter.Items.Add("ounces to grams")
        cmbConverter.Items.Add("pounds(avdp) to grams")
        cmbConverter.Items.Add("pounds(avdp) to kilograms")
        cmbConverter.Items.Add("short tons to metric tons")
        cmbConverter.Items.Add("long tons to metric tons")
        cmbConverter.Items.Add("ounces to liters")
        cmbConverter.Items.Add("cups to liters")
        cmbConverter.Items.Add("pints to liters")
        cmbConverter.Items.Add("quarts to liters")
        cmbConverter.Items.Add("gallons to liters")
    End Sub

    ''' <summary>
    ''' Mirrors the US-to-metric list entry for entry, so MetrictoUS can call the same Conversion
    ''' method at each index with ConversionType.Down in place of Up.
    ''' </summary>
    Private Sub FillCombo_MetrictoUS()
        'copy values into the combo
        cmbConverter.DataSource = Nothing
        cmbConverter.Items.Clear()
        cmbConverter.Items.Add("milimeters to inches")
        cmbConverter.Items.Add("centimeters to inches")
        cmbConverter.Items.Add("meters to inches")
        cmbConverter.Items.Add("meters to feet")
        cmbConverter.Items.Add("meters to yards")
        cmbConverter.Items.Add("kilometers to milies")
        cmbConverter.Items.Add("sq. centimeters to sq. inches")
        cmbConverter.Items.Add("sq. meters to sq. feet")
        cmbConverter.Items.Add("sq. meters to sq. yards")
        cmbConverter.Items.Add("hectares to acres")
        cmbConverter.Items.Add("sq. kilometers to sq. miles")
        cmbConverter.Items.Add("grams to ounces")
        cmbConverter.Items.Add("grams to pounds(avdp)")
        cmbConverter.Items.Add("kilograms to pounds(avdp)")
        cmbConverter.Items.Add("metric tons to short tons")
        cmbConverter.Items.Add("metric tons to long tons")
        cmbConverter.Items.Add("liters to ounces")
        cmbConverter.Items.Add("liters to cups")
        cmbConverter.Items.Add("liters to pints")
        cmbConverter.Items.Add("liters to quarts")
        cmbConverter.Items.Add("liters to gallons")
    End Sub

    ''' <summary>
    ''' Index 0 is Fahrenheit to Celsius and index 1 is the reverse, matching the two cases in
    ''' Temperature.
    ''' </summary>
    Private Sub FillCombo_Temperature()
        cmbConverter.DataSource = Nothing
        cmbConverter.Items.Clear()
        cmbConverter.Items.Add("Fahrenheit to Celsius (centigrade)")
        cmbConverter.Items.Add("Celsius (centigrade) to Fahrenheit")
    End Sub

    ''' <summary>
    ''' iRate is the Rate column of the selected row, arriving through the combo's SelectedValue.
    ''' The result uses ConversionType.Up. The note shows the rate and the currency name, for
    ''' example "1 USD=3.14159 " followed by the Currency value when the rate is 3.14159265.
    ''' </summary>
    Private Sub USDtoxCurrency(ByVal iRate As Double)
        Dim idxRow As Integer
        Dim strCurrency As String
        ' DataView.Find searches the view's sort column for the displayed name and returns -1 when
        ' no row matches. In that case the note shows no currency name.
        idxRow = gCountryCurrencyView.Find(cmbConverter.Text)
        If idxRow >= 0 Then
            strCurrency = gCountryCurrencyView.Item(idxRow).Row("Currency").ToString
        Else
            strCurrency = ""
        End If

        ' ApplyConversion has already rejected non-numeric text, so the string chosen by IIf is
        ' converted to a number by late binding when passed to the Conversion method.
        txtCovertedValue.Text = Math.Round(gConversion.USD_xCurrency(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), iRate, Conversion.ConversionType.Up), PRECISION).ToString
        lblNote.Text = "1 USD=" & Math.Round(iRate, PRECISION) & " " & strCurrency
    End Sub

    ''' <summary>
    ''' Reverse of USDtoxCurrency: the same rate with ConversionType.Down. The note gains a second
    ''' line from AS_ON_DATE.
    ''' </summary>
    Private Sub xCurrencytoUSD(ByVal iRate As Double)
        Dim idxRow As Integer
        Dim strCurrency As String

        txtCovertedValue.Text = Math.Round(gConversion.USD_xCurrency(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), iRate, Conversion.ConversionType.Down), PRECISION).ToString

        idxRow = gCountryCurrencyView.Find(cmbConverter.Text)
        If idxRow >= 0 Then
            strCurrency = gCountryCurrencyView.Item(idxRow).Row("Currency").ToString
        Else
            strCurrency = ""
        End If
        ' The note is cleared first, so the concatenation below builds it fresh rather than
        ' appending to the previous text.
        lblNote.Text = ""
        lblNote.Text = lblNote.Text & "1 USD=" & Math.Round(iRate, PRECISION) & " " & strCurrency & vbCrLf & AS_ON_DATE
    End Sub

    ''' <summary>
    ''' An index outside 0 and 1, such as -1 when nothing is selected, leaves the result unchanged
    ''' and only updates the note.
    ''' </summary>
    Private Sub Temperature(ByVal iIndex As Integer)
        Select Case iIndex
            Case 0
                txtCovertedValue.Text = Math.Round(gConversion.Fahrenheit_Celsius(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 1
                txtCovertedValue.Text = Math.Round(gConversion.Fahrenheit_Celsius(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
        End Select
        lblNote.Text = "Converting from " & cmbConverter.Text
    End Sub

    ''' <summary>
    ''' Each case index must match the position of the same pair in FillCombo_UStoMetric. Adding or
    ''' reordering an entry there needs the same change here and in MetrictoUS.
    ''' </summary>
    Private Sub UStoMetric(ByVal iIndex As Integer)
        Select Case iIndex
            Case 0
                txtCovertedValue.Text = Math.Round(gConversion.Inch_Milimeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 1
                txtCovertedValue.Text = Math.Round(gConversion.Inch_Centimeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 2
                txtCovertedValue.Text = Math.Round(gConversion.Inch_Meter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 3
                txtCovertedValue.Text = Math.Round(gConversion.Feet_Meter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 4
                txtCovertedValue.Text = Math.Round(gConversion.Yard_Meter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 5
                txtCovertedValue.Text = Math.Round(gConversion.Mile_Kilometer(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 6
                txtCovertedValue.Text = Math.Round(gConversion.sqInch_sqCentimeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 7
                txtCovertedValue.Text = Math.Round(gConversion.sqFeet_sqMeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 8
                txtCovertedValue.Text = Math.Round(gConversion.sqYard_sqMeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 9
                txtCovertedValue.Text = Math.Round(gConversion.Acres_Hectares(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 10
                txtCovertedValue.Text = Math.Round(gConversion.sqMile_sqKilometer(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 11
                txtCovertedValue.Text = Math.Round(gConversion.Ounce_Gram(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 12
                txtCovertedValue.Text = Math.Round(gConversion.Pound_Gram(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 13
                txtCovertedValue.Text = Math.Round(gConversion.Pound_KiloGram(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 14
                txtCovertedValue.Text = Math.Round(gConversion.ShortTon_MetricTon(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 15
                txtCovertedValue.Text = Math.Round(gConversion.LongTon_MetricTon(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 16
                txtCovertedValue.Text = Math.Round(gConversion.Ounce_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 17
                txtCovertedValue.Text = Math.Round(gConversion.Cup_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 18
                txtCovertedValue.Text = Math.Round(gConversion.Pint_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 19
                txtCovertedValue.Text = Math.Round(gConversion.Quart_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
            Case 20
                txtCovertedValue.Text = Math.Round(gConversion.Gallon_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Up), PRECISION).ToString
        End Select
        lblNote.Text = "Converting from " & cmbConverter.Text
    End Sub

    ''' <summary>
    ''' Same index table as UStoMetric but with ConversionType.Down, so index 0 "milimeters to
    ''' inches" calls Inch_Milimeter in reverse.
    ''' </summary>
    Private Sub MetrictoUS(ByVal iIndex As Integer)
        Select Case iIndex
            Case 0
                txtCovertedValue.Text = Math.Round(gConversion.Inch_Milimeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 1
                txtCovertedValue.Text = Math.Round(gConversion.Inch_Centimeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 2
                txtCovertedValue.Text = Math.Round(gConversion.Inch_Meter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 3
                txtCovertedValue.Text = Math.Round(gConversion.Feet_Meter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 4
                txtCovertedValue.Text = Math.Round(gConversion.Yard_Meter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 5
                txtCovertedValue.Text = Math.Round(gConversion.Mile_Kilometer(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 6
                txtCovertedValue.Text = Math.Round(gConversion.sqInch_sqCentimeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 7
                txtCovertedValue.Text = Math.Round(gConversion.sqFeet_sqMeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 8
                txtCovertedValue.Text = Math.Round(gConversion.sqYard_sqMeter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 9
                txtCovertedValue.Text = Math.Round(gConversion.Acres_Hectares(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 10
                txtCovertedValue.Text = Math.Round(gConversion.sqMile_sqKilometer(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 11
                txtCovertedValue.Text = Math.Round(gConversion.Ounce_Gram(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 12
                txtCovertedValue.Text = Math.Round(gConversion.Pound_Gram(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 13
                txtCovertedValue.Text = Math.Round(gConversion.Pound_KiloGram(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 14
                txtCovertedValue.Text = Math.Round(gConversion.ShortTon_MetricTon(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 15
                txtCovertedValue.Text = Math.Round(gConversion.LongTon_MetricTon(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 16
                txtCovertedValue.Text = Math.Round(gConversion.Ounce_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 17
                txtCovertedValue.Text = Math.Round(gConversion.Cup_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 18
                txtCovertedValue.Text = Math.Round(gConversion.Pint_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 19
                txtCovertedValue.Text = Math.Round(gConversion.Quart_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
            Case 20
                txtCovertedValue.Text = Math.Round(gConversion.Gallon_Liter(IIf(txtValuetoConvert.Text <> "", txtValuetoConvert.Text, 0), Conversion.ConversionType.Down), PRECISION).ToString
        End Select
        lblNote.Text = "Converting from " & cmbConverter.Text
    End Sub

    ''' <summary>
    ''' Select Case True runs the branch of the first checked radio button. If none is checked,
    ''' nothing is converted. Currency modes pass the selected row's Rate, and unit modes pass the
    ''' list position.
    ''' </summary>
    Private Sub ApplyConversion()
        ' IsNumeric("") is False, so an empty box also takes the Else branch.
        If IsNumeric(txtValuetoConvert.Text) = True Then
            Select Case True
                Case rdbUSDtoSpecific.Checked
                    USDtoxCurrency(cmbConverter.SelectedValue)
                Case rdbSpecifictoUSD.Checked
                    xCurrencytoUSD(cmbConverter.SelectedValue)
                Case rdbUStoMetric.Checked
                    UStoMetric(cmbConverter.SelectedIndex)
                Case rdbMetrictoUS.Checked
                    MetrictoUS(cmbConverter.SelectedIndex)
                Case rdbTemerature.Checked
                    Temperature(cmbConverter.SelectedIndex)
            End Select
        Else
            ' Resetting the text raises TextChanged, which reruns this method with "0" and shows a
            ' zero result. The exception below then reaches the caller's handler, which shows the
            ' message.
            txtValuetoConvert.Text = "0"
            Throw New Exception("Enter numerical value.")

        End If
    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' Handles both currency radio buttons. CheckedChanged fires for the button being cleared as
    ''' well as the one being set, so this may run twice per switch. Either way it rebinds the same
    ''' view.
    ''' </summary>
    Private Sub rdbUSDtoSpecific_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbUSDtoSpecific.CheckedChanged, rdbSpecifictoUSD.CheckedChanged
        Try
            'copy currency values into the combo
            cmbConverter.ValueMember = "Rate"
            cmbConverter.DisplayMember = "Name"
            cmbConverter.DataSource = gCountryCurrencyView
            ' Selecting the first row raises SelectedIndexChanged and so runs a conversion. An
            ' empty view makes this throw, and the Catch shows the message.
            cmbConverter.SelectedIndex = 0

            ' Setting the input to "0" raises TextChanged only if the text actually changes. The
            ' note is cleared last, so any note written by those conversions is removed.
            txtValuetoConvert.Text = "0"
            txtCovertedValue.Text = "0"
            lblNote.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the combo with the US-to-metric list and resets input, result and note. The new list
    ''' has no selection until the user picks an entry.
    ''' </summary>
    Private Sub rdbUStoMetric_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbUStoMetric.CheckedChanged
        Try
            'copy values into the combo
            FillCombo_UStoMetric()
            txtValuetoConvert.Text = "0"
            txtCovertedValue.Text = "0"
            lblNote.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Same reset as rdbUStoMetric_CheckedChanged, using the metric-to-US list.
    ''' </summary>
    Private Sub rdbMetrictoUS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMetrictoUS.CheckedChanged
        Try
            'copy values into the combo
            FillCombo_MetrictoUS()
            txtValuetoConvert.Text = "0"
            txtCovertedValue.Text = "0"
            lblNote.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Same reset, with the two temperature directions.
    ''' </summary>
    Private Sub rdbTemerature_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbTemerature.CheckedChanged
        Try
            'copy values into the combo
            FillCombo_Temperature()
            txtValuetoConvert.Text = "0"
            txtCovertedValue.Text = "0"
            lblNote.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Every edit reconverts immediately. Errors, including the non-numeric exception from
    ''' ApplyConversion, are shown in a message box rather than propagated.
    ''' </summary>
    Private Sub txtValuetoConvert_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValuetoConvert.TextChanged
        Try
            ApplyConversion()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active, not just once.
    ''' </summary>
    Private Sub frmConverter_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            SuspendLayout()
            ' Centers pnlBack horizontally on the form using Common.gEarth's width. For a form 241
            ' wide and a width of 200, (241-200)/2 = 20.5, and CInt rounds half to even, giving x
            ' = 20.
            pnlBack.Location = New Point(CInt((Width - Common.gEarth.Width) / 2), 0)
            ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the current state into a UnitConversion. If no radio button is checked,
    ''' RadialButton stays Nothing, and Load will then skip restoring it.
    ''' </summary>
    Private Sub frmConverter_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Dim lstPreserve As UnitConversion
            Select Case True
                Case rdbMetrictoUS.Checked
                    lstPreserve.RadialButton = rdbMetrictoUS.Text
                Case rdbUStoMetric.Checked
                    lstPreserve.RadialButton = rdbUStoMetric.Text
                Case rdbSpecifictoUSD.Checked
                    lstPreserve.RadialButton = rdbSpecifictoUSD.Text
                Case rdbUSDtoSpecific.Checked
                    lstPreserve.RadialButton = rdbUSDtoSpecific.Text
                Case rdbTemerature.Checked
                    lstPreserve.RadialButton = rdbTemerature.Text
                Case Else
                    lstPreserve.RadialButton = Nothing
            End Select
            lstPreserve.ComboBox = cmbConverter.Text
            lstPreserve.TextBox = txtValuetoConvert.Text

            ' Structure Equals compares field by field, and strings by value. An unchanged state,
            ' for example reopening and closing without edits, is therefore not serialized again.
            If lstPreserve.Equals(gPreserve) = False Then
                Common.SerializeObject(Text, lstPreserve, GetType(UnitConversion))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the state saved by Closing. Each branch checks its radio button first: that fires
    ''' CheckedChanged, which fills the combo and resets the input. Only afterwards can the saved
    ''' combo text pick an entry and the saved value be set. Reversing that order would let the
    ''' handler overwrite the restored values.
    ''' </summary>
    Private Sub frmConverter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Menu = New MainMenu
            txtValuetoConvert.Text = "0"
            ' DropDownList stops free typing in the combo, so its Text can only be one of the
            ' listed entries.
            cmbConverter.DropDownStyle = ComboBoxStyle.DropDownList
            ' If nothing was saved, converting Nothing to this structure yields one whose fields
            ' are all Nothing, and the test below skips the restore.
            gPreserve = CType(Common.DeserializeObject(Text, GetType(UnitConversion)), UnitConversion)

            ' VB string comparison treats Nothing and an empty string as equal, so all three
            ' fields must be non-empty for a restore. And evaluates every operand, but none of
            ' them has side effects.
            If gPreserve.RadialButton <> Nothing And gPreserve.ComboBox <> Nothing And gPreserve.TextBox <> Nothing Then
                ' Matches the saved caption against the current radio captions. If a caption has
                ' changed since the state was saved, no case matches and the defaults remain.
                Select Case gPreserve.RadialButton
                    Case rdbMetrictoUS.Text
                        rdbMetrictoUS.Checked = True
                        cmbConverter.Text = gPreserve.ComboBox
                        ' Setting the text raises TextChanged, so the restored value is converted
                        ' straight away.
                        txtValuetoConvert.Text = gPreserve.TextBox

                    Case rdbUStoMetric.Text
                        rdbUStoMetric.Checked = True
                        cmbConverter.Text = gPreserve.ComboBox
                        txtValuetoConvert.Text = gPreserve.TextBox

                    Case rdbSpecifictoUSD.Text
                        rdbSpecifictoUSD.Checked = True
                        cmbConverter.Text = gPreserve.ComboBox
                        txtValuetoConvert.Text = gPreserve.TextBox

                    Case rdbUSDtoSpecific.Text
                        rdbUSDtoSpecific.Checked = True
                        cmbConverter.Text = gPreserve.ComboBox
                        txtValuetoConvert.Text = gPreserve.TextBox

                    Case rdbTemerature.Text
                        rdbTemerature.Checked = True
                        cmbConverter.Text = gPreserve.ComboBox
                        txtValuetoConvert.Text = gPreserve.TextBox
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Any change of selection, including one made in code, reconverts using the current input.
    ''' </summary>
    Private Sub cmbConverter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbConverter.SelectedIndexChanged
        Try
            ApplyConversion()
        Catch ex As Exception
            ' After a failure, the first entry is selected again. If the index actually changes,
            ' this raises SelectedIndexChanged once more, now with input already reset to "0" by
            ' ApplyConversion.
            cmbConverter.SelectedIndex = 0
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps focus in the input box while its text is not numeric. ApplyConversion usually replaces
    ''' such text with "0" first, so this mainly guards text that did not pass through that path.
    ''' </summary>
    Private Sub txtValuetoConvert_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValuetoConvert.Validating
        Try
            If IsNumeric(txtValuetoConvert.Text) = False Then
                MessageBox.Show("Enter numerical value.", Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                ' Cancelling the Validating event keeps focus in the box until a numeric value is
                ' entered.
                e.Cancel = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

#End Region

End Class
