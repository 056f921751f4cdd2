' Stand-in for WebControlCS.UtilHelper: the date/number conversions of the stored data. A date is
' stored as the number yyyyMMdd (DateToNumber) and a moment as yyyyMMddHHmm (DateTimeToNumber), so
' numbers compare and sort as the dates do; NumberToDate reads either back.
Imports System.Globalization

Namespace Global.WebControlCS

    Public Class UtilHelper

        Public Shared Function DateToNumber(ByVal value As Date) As Decimal
            Return Decimal.Parse(value.ToString("yyyyMMdd", CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
        End Function

        Public Shared Function DateTimeToNumber(ByVal value As Date) As Decimal
            Return Decimal.Parse(value.ToString("yyyyMMddHHmm", CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
        End Function

        ' Takes the stored number as a number or as text.
        Public Shared Function NumberToDate(ByVal value As Object) As Date
            Dim s As String = Decimal.Truncate(CDec(value)).ToString(CultureInfo.InvariantCulture)
            Return Date.ParseExact(s, {"yyyyMMdd", "yyyyMMddHHmm", "yyyyMMddHHmmss"}, CultureInfo.InvariantCulture, DateTimeStyles.None)
        End Function

        Public Shared Function IsNumeric(ByVal value As String) As Boolean
            Dim d As Double
            Return Double.TryParse(value, NumberStyles.Float, CultureInfo.CurrentCulture, d)
        End Function
    End Class

End Namespace
