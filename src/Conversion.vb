''' <summary>
''' Converts measurements between customary and metric units, and also handles temperature and a
''' currency at a rate the caller gives. Every public function takes a value and a ConversionType
''' and assigns its result inside one of two Case branches. For the length, area, mass and volume
''' functions, Up multiplies by a private factor constant and Down divides by it, so Down undoes Up
''' up to floating-point rounding. Fahrenheit_Celsius uses an offset and a scale instead of a single
''' factor. USD_xCurrency uses the rate passed in rather than a constant. No state is kept between
''' calls, so calls can come in any order.
''' </summary>
Public Class Conversion
#Region "Constants"
    ''' <summary>
    ''' Each factor is how many of the second unit make one of the first, so a value in the first
    ''' unit times the factor gives the second unit. For example, 2 inches times 25.4 gives 50.8
    ''' millimetres.
    ''' </summary>
    Private Const INCH_MILIMETER_MULTIPLE As Double = 25.4
    Private Const INCH_CENTIMETER_MULTIPLE As Double = 2.54
    Private Const INCH_METER_MULTIPLE As Double = 0.0254
    Private Const FEET_METER_MULTIPLE As Double = 0.3048
    Private Const YARD_METER_MULTIPLE As Double = 0.9144
    Private Const MILE_KILOMETER_MULTIPLE As Double = 1.609344
    ''' <summary>
    ''' Area factors are the squares of the matching length factors: 2.54 squared is 6.4516, 0.3048
    ''' squared is 0.09290304, and 0.9144 squared is 0.83612736.
    ''' </summary>
    Private Const sqINCH_sqCENTIMETER_MULTIPLE As Double = 6.4516
    Private Const sqFEET_sqMETER_MULTIPLE As Double = 0.09290304
    Private Const sqYARD_sqMETER_MULTIPLE As Double = 0.83612736
    Private Const ACRE_HECTARE_MULTIPLE As Double = 0.4046873
    Private Const sqMILE_sqKILOMETER_MULTIPLE As Double = 2.58998811
    Private Const OUNCE_GRAM_MULTIPLE As Double = 28.34952315
    Private Const POUND_GRAM_MULTIPLE As Double = 453.59237
    Private Const POUND_KILOGRAM_MULTIPLE As Double = 0.45359237
    ''' <summary>
    ''' Both ton factors give metric tons per one ton of the first unit, so ShortTon_MetricTon(1,
    ''' Up) returns 0.90718474.
    ''' </summary>
    Private Const sTON_mTON_MULTIPLE As Double = 0.90718474
    Private Const lTON_mTON_MULTIPLE As Double = 1.0160469088
    ''' <summary>
    ''' Volume factors are litres per unit of the first name, so Ounce_Liter(10, Up) gives 0.2957353
    ''' and Gallon_Liter(2, Up) gives 7.570823568.
    ''' </summary>
    Private Const OUNCE_LITER_MULTIPLE As Double = 0.02957353
    Private Const CUP_LITER_MULTIPLE As Double = 0.23658824
    Private Const PINT_LITER_MULTIPLE As Double = 0.473176473
    Private Const QUART_LITER_MULTIPLE As Double = 0.946352946
    Private Const GALLON_LITER_MULTIPLE As Double = 3.785411784
    ''' <summary>
    ''' DEGREE and MULTIPLE are used only by Fahrenheit_Celsius. 32 is the Fahrenheit reading at
    ''' zero Celsius, and 1.8 is the number of Fahrenheit degrees in one Celsius degree. DEGREE is
    ''' an Integer, but the mixed arithmetic is done in Double.
    ''' </summary>
    Private Const DEGREE As Integer = 32
    Private Const MULTIPLE As Double = 1.8
#End Region
#Region "Enumeration"
    ''' <summary>
    ''' Up is 0 and Down is 1 as implicit enum values. Any other integer cast to this type matches
    ''' no Case in the functions, so they return 0, the default of their Double result.
    ''' </summary>
    Public Enum ConversionType
        '/// with respect to Math
        '/// Up = Multiple
        '/// Down = Divide
        Up
        Down
    End Enum

#End Region
#Region "Methods"
    ''' <summary>
    ''' Down divides by a non-zero constant, so it never raises an error. NaN or infinite inputs
    ''' come out as NaN or infinity. The same pattern holds for every conversion that follows, up to
    ''' Gallon_Liter.
    ''' </summary>
    Public Function Inch_Milimeter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Inch_Milimeter = iValue * INCH_MILIMETER_MULTIPLE
            Case Conversion.ConversionType.Down
                Inch_Milimeter = iValue / INCH_MILIMETER_MULTIPLE
        End Select
    End Function
    Public Function Inch_Centimeter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Inch_Centimeter = iValue * INCH_CENTIMETER_MULTIPLE
            Case Conversion.ConversionType.Down
                Inch_Centimeter = iValue / INCH_CENTIMETER_MULTIPLE
        End Select
    End Function
    Public Function Inch_Meter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Inch_Meter = iValue * INCH_METER_MULTIPLE
            Case Conversion.ConversionType.Down
                Inch_Meter = iValue / INCH_METER_MULTIPLE
        End Select
    End Function
    Public Function Feet_Meter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Feet_Meter = iValue * FEET_METER_MULTIPLE
            Case Conversion.ConversionType.Down
                Feet_Meter = iValue / FEET_METER_MULTIPLE
        End Select
    End Function
    Public Function Yard_Meter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Yard_Meter = iValue * YARD_METER_MULTIPLE
            Case Conversion.ConversionType.Down
                Yard_Meter = iValue / YARD_METER_MULTIPLE
        End Select
    End Function
    Public Function Mile_Kilometer(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Mile_Kilometer = iValue * MILE_KILOMETER_MULTIPLE
            Case Conversion.ConversionType.Down
                Mile_Kilometer = iValue / MILE_KILOMETER_MULTIPLE
        End Select
    End Function
    Public Function sqInch_sqCentimeter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                sqInch_sqCentimeter = iValue * sqINCH_sqCENTIMETER_MULTIPLE
            Case Conversion.ConversionType.Down
                sqInch_sqCentimeter = iValue / sqINCH_sqCENTIMETER_MULTIPLE
        End Select
    End Function
    Public Function sqFeet_sqMeter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                sqFeet_sqMeter = iValue * sqFEET_sqMETER_MULTIPLE
            Case Conversion.ConversionType.Down
                sqFeet_sqMeter = iValue / sqFEET_sqMETER_MULTIPLE
        End Select
    End Function
    Public Function sqYard_sqMeter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                sqYard_sqMeter = iValue * sqYARD_sqMETER_MULTIPLE
            Case Conversion.ConversionType.Down
                sqYard_sqMeter = iValue / sqYARD_sqMETER_MULTIPLE
        End Select
    End Function
    ''' <summary>
    ''' Up turns acres into hectares, so 10 acres gives 4.046873 hectares. Down turns hectares back
    ''' into acres, so 4.046873 gives 10.
    ''' </summary>
    Public Function Acres_Hectares(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Acres_Hectares = iValue * ACRE_HECTARE_MULTIPLE
            Case Conversion.ConversionType.Down
                Acres_Hectares = iValue / ACRE_HECTARE_MULTIPLE
        End Select
    End Function
    Public Function sqMile_sqKilometer(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                sqMile_sqKilometer = iValue * sqMILE_sqKILOMETER_MULTIPLE
            Case Conversion.ConversionType.Down
                sqMile_sqKilometer = iValue / sqMILE_sqKILOMETER_MULTIPLE
        End Select
    End Function
    Public Function Ounce_Gram(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Ounce_Gram = iValue * OUNCE_GRAM_MULTIPLE
            Case Conversion.ConversionType.Down
                Ounce_Gram = iValue / OUNCE_GRAM_MULTIPLE
        End Select
    End Function
    Public Function Pound_Gram(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Pound_Gram = iValue * POUND_GRAM_MULTIPLE
            Case Conversion.ConversionType.Down
                Pound_Gram = iValue / POUND_GRAM_MULTIPLE
        End Select
    End Function
    ''' <summary>
    ''' The constants here and in Pound_Gram differ by a factor of 1000. As a result, Pound_Gram(x,
    ''' Up) equals 1000 times Pound_KiloGram(x, Up), up to rounding.
    ''' </summary>
    Public Function Pound_KiloGram(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Pound_KiloGram = iValue * POUND_KILOGRAM_MULTIPLE
            Case Conversion.ConversionType.Down
                Pound_KiloGram = iValue / POUND_KILOGRAM_MULTIPLE
        End Select
    End Function

    Public Function ShortTon_MetricTon(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                ShortTon_MetricTon = iValue * sTON_mTON_MULTIPLE
            Case Conversion.ConversionType.Down
                ShortTon_MetricTon = iValue / sTON_mTON_MULTIPLE
        End Select
    End Function
    Public Function LongTon_MetricTon(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                LongTon_MetricTon = iValue * lTON_mTON_MULTIPLE
            Case Conversion.ConversionType.Down
                LongTon_MetricTon = iValue / lTON_mTON_MULTIPLE
        End Select
    End Function
    Public Function Ounce_Liter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Ounce_Liter = iValue * OUNCE_LITER_MULTIPLE
            Case Conversion.ConversionType.Down
                Ounce_Liter = iValue / OUNCE_LITER_MULTIPLE
        End Select
    End Function
    Public Function Cup_Liter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Cup_Liter = iValue * CUP_LITER_MULTIPLE
            Case Conversion.ConversionType.Down
                Cup_Liter = iValue / CUP_LITER_MULTIPLE
        End Select
    End Function
    Public Function Pint_Liter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Pint_Liter = iValue * PINT_LITER_MULTIPLE
            Case Conversion.ConversionType.Down
                Pint_Liter = iValue / PINT_LITER_MULTIPLE
        End Select
    End Function
    Public Function Quart_Liter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Quart_Liter = iValue * QUART_LITER_MULTIPLE
            Case Conversion.ConversionType.Down
                Quart_Liter = iValue / QUART_LITER_MULTIPLE
        End Select
    End Function
    Public Function Gallon_Liter(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                Gallon_Liter = iValue * GALLON_LITER_MULTIPLE
            Case Conversion.ConversionType.Down
                Gallon_Liter = iValue / GALLON_LITER_MULTIPLE
        End Select
    End Function
    ''' <summary>
    ''' Up converts Fahrenheit to Celsius by removing the offset and then dividing. Down reverses
    ''' the steps in the opposite order. The order matters because the offset is counted in
    ''' Fahrenheit degrees.
    ''' </summary>
    Public Function Fahrenheit_Celsius(ByVal iValue As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                ' For example, 212 gives (212 - 32) / 1.8 = 100. -40 gives -40, the one reading
                ' both scales share.
                Fahrenheit_Celsius = (iValue - DEGREE) / MULTIPLE
            Case Conversion.ConversionType.Down
                ' The value is scaled first and the offset added after, so 37 gives 37 * 1.8 + 32
                ' = 98.6.
                Fahrenheit_Celsius = (iValue * MULTIPLE) + DEGREE
        End Select
    End Function
    ''' <summary>
    ''' Up multiplies by iRate and Down divides by it. For example, 50 at a rate of 1.5 gives 75
    ''' with Up and about 33.33 with Down.
    ''' </summary>
    Public Function USD_xCurrency(ByVal iValue As Double, ByVal iRate As Double, ByVal iConversionType As ConversionType) As Double
        Select Case iConversionType
            Case Conversion.ConversionType.Up
                USD_xCurrency = iValue * iRate
            Case Conversion.ConversionType.Down
                ' A rate of 0 raises no exception. Double division yields positive or negative
                ' infinity, or NaN when iValue is also 0.
                USD_xCurrency = iValue / iRate
        End Select
    End Function
#End Region
End Class
