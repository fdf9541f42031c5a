Namespace Global.CRUFLPgDateConvert
    ''' <summary>
    ''' Converts dates between the Gregorian and Ethiopian calendars by counting days from the
    ''' Ethiopian 1/1/1, which is the Gregorian 27 August of year 8. An Ethiopian year has twelve
    ''' months of 30 days, then month 13 of 5 days, or 6 in a year y where y Mod 4 = 3.
    ''' </summary>
    Public Class clsDateConvertClass
        Private ReadOnly dtEthEpoch As New Date(8, 8, 27)

        ''' <summary>Takes a Gregorian date as text in the current culture and returns the Ethiopian d/m/yyyy.</summary>
        Public Function ConvertGreg2Eth(ByVal strGreg As String) As String
            Dim lngDays, lngYear As Long
            lngDays = CDate(strGreg).Date.Subtract(dtEthEpoch).Days
            ' Every four years hold 1461 days, the third of them 366, so this finds the year of a
            ' day count that starts at 0.
            lngYear = (4 * lngDays + 1463) \ 1461
            lngDays = lngDays - 365 * (lngYear - 1) - lngYear \ 4
            Return (lngDays Mod 30 + 1) & "/" & (lngDays \ 30 + 1) & "/" & lngYear
        End Function

        ''' <summary>Takes an Ethiopian d/m/y and returns the Gregorian short date of the current culture.</summary>
        Public Function convertEth2Greg(ByVal strEth As String) As String
            Dim strParts() As String = Split(strEth, "/")
            Dim lngYear As Long = CLng(strParts(2))
            Return dtEthEpoch.AddDays(365 * (lngYear - 1) + lngYear \ 4 + 30 * (CLng(strParts(1)) - 1) + CLng(strParts(0)) - 1).ToShortDateString
        End Function
    End Class
End Namespace
