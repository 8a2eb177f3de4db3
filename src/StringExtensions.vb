' Converts numbers and dates to and from text with the invariant culture, so the output and the
' parsing do not change with the machine's regional settings. The ValueToString overloads format a
' value with a .NET format string. The StringTo functions parse text leniently, return the value,
' and report success through an optional ByRef flag.
Imports System.Runtime.CompilerServices

Module StringExtensions

#Region "値を文字列形式に変換する拡張メソッド"

    ''' <summary>
    ''' 値を文字列形式に変換する拡張メソッド(DateTime)
    ''' </summary>
    ''' <param name="DateValue">Date型の値</param>
    ''' <param name="Format">フォーマット文字列　デフォルトフォーマットは「G」</param>
    ''' <returns>Date型の値を指定された文字列形式に変換した文字列が返される</returns>
    <Extension()> _
    Public Function ValueToString(ByVal DateValue As DateTime, Optional ByVal Format As String = "G") As String
        Dim result As String = ""

        ' With the invariant culture, "G" gives month/day/year with a 24-hour time whatever the
        ' user's locale.
        result = DateValue.ToString(Format, System.Globalization.CultureInfo.InvariantCulture)

        Return result
    End Function

    ''' <summary>
    ''' 値を文字列形式に変換する拡張メソッド(Integer)
    ''' </summary>
    ''' <param name="IntegerValue">Integer型の値</param>
    ''' <param name="Format">フォーマット文字列　デフォルトフォーマットは「0」</param>
    ''' <returns>Integer型の値を指定された文字列形式に変換した文字列が返される</returns>
    ''' <remarks></remarks>
    <Extension()> _
    Public Function ValueToString(ByVal IntegerValue As Integer, Optional ByVal Format As String = "0") As String
        Dim result As String = ""

        ' The default "0" prints the plain whole number, so 1234 gives "1234" and -7 gives "-7".
        result = IntegerValue.ToString(Format, System.Globalization.CultureInfo.InvariantCulture)

        Return result
    End Function

    ''' <summary>
    ''' 値を文字列形式に変換する拡張メソッド(Double)
    ''' </summary>
    ''' <param name="DoubleValue">Double型の値</param>
    ''' <param name="Format">フォーマット文字列　デフォルトフォーマットは「G」</param>
    ''' <returns>Double型の値を指定された文字列形式に変換した文字列が返される</returns>
    ''' <remarks></remarks>
    <Extension()> _
    Public Function ValueToString(ByVal DoubleValue As Double, Optional ByVal Format As String = "G") As String
        Dim result As String = ""

        ' The invariant culture uses "." as the decimal point, so 2.5 gives "2.5" even where the
        ' local separator is a comma.
        result = DoubleValue.ToString(Format, System.Globalization.CultureInfo.InvariantCulture)

        Return result
    End Function

    ''' <summary>
    ''' 値を文字列形式に変換する拡張メソッド(Decimal)
    ''' </summary>
    ''' <param name="DecimalValue">Decimal型の値</param>
    ''' <param name="Format">フォーマット文字列　デフォルトフォーマットは「G」</param>
    ''' <returns>Decimal型の値を指定された文字列形式に変換した文字列が返される</returns>
    ''' <remarks></remarks>
    <Extension()> _
    Public Function ValueToString(ByVal DecimalValue As Decimal, Optional ByVal Format As String = "G") As String
        Dim result As String = ""

        result = DecimalValue.ToString(Format, System.Globalization.CultureInfo.InvariantCulture)

        Return result
    End Function


#End Region

#Region "文字列を値に変換する拡張メソッド"

    <Extension()> _
    Public Function StringToInteger(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Integer
        Dim intOut As Integer = 0

        ' NumberStyles.Any accepts signs, thousands separators, parentheses and exponents, so
        ' "1,234" gives 1234 and "(5)" gives -5. "12.5" fails because an Integer cannot hold the
        ' fraction, so the function returns 0 with Result set to False. Nothing or an empty string
        ' fails the same way.
        Result = Integer.TryParse(StringValue, _
                                    System.Globalization.NumberStyles.Any, _
                                    System.Globalization.CultureInfo.InvariantCulture, _
                                    intOut)
        Return intOut
    End Function

    <Extension()> _
    Public Function StringToDouble(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Double
        Dim dblOut As Double = 0

        ' Exponents are accepted, so "1e3" parses to 1000.
        Result = Double.TryParse(StringValue, _
                                    System.Globalization.NumberStyles.Any, _
                                    System.Globalization.CultureInfo.InvariantCulture, _
                                    dblOut)
        Return dblOut
    End Function

    <Extension()> _
    Public Function StringToDecimal(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Decimal
        Dim decOut As Decimal = 0

        ' "1,234.50" parses to 1234.50. On failure the function returns 0, so a caller that omits
        ' Result cannot tell a failure from a real zero.
        Result = Decimal.TryParse(StringValue, _
                                    System.Globalization.NumberStyles.Any, _
                                    System.Globalization.CultureInfo.InvariantCulture, _
                                    decOut)
        Return decOut
    End Function

#End Region

End Module
