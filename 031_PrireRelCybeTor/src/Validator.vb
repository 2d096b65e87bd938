''' <summary>
''' Shared checks for input: a school class, dates through LORVAFENTools conversion, the order of
''' two dates, and CPR numbers by a weighted modulo-11 sum and by their ddMMyy date part. Empty
''' input counts as valid for school class and single dates, but not for date order.
''' </summary>
Public Class Validator
    Public Shared Function IsSchoolClassValid(ByVal SchoolClass As String) As Boolean
        Dim SchoolClassArr = SchoolClass.Trim.Split(" "c)
        ' Valid when empty or a single token; "4a" passes, "4 a" fails, and "4  a" splits into
        ' three parts and fails.
        If SchoolClass.Trim = "" OrElse SchoolClassArr.Length <= 1 Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function IsDateValid(ByVal DateString As String) As Boolean
        ' Empty input is valid without conversion; other input is valid when the converter returns
        ' a non-empty string.
        If DateString <> "" Then
            Dim ConvertedString As String = Main.LORVAFENTools.ConvertStringToParseableDateString(DateString)
            If ConvertedString = "" Then
                Return False
            End If
        End If
        Return True
    End Function

    Public Shared Function IsDateBeforeOrEqual(ByVal DateStringFrom As String, ByVal DateStringTo As String) As Boolean
        Dim ConvertedFromString As String = Main.LORVAFENTools.ConvertStringToParseableDateString(DateStringFrom)
        Dim ConvertedToString As String = Main.LORVAFENTools.ConvertStringToParseableDateString(DateStringTo)
        If ConvertedFromString = "" Then
            Return False
        End If

        If ConvertedToString = "" Then
            Return False
        End If

        ' Date.Parse reads the converted strings, which parse under any culture.
        Dim FromDate As Date = Date.Parse(ConvertedFromString)
        Dim ToDate As Date = Date.Parse(ConvertedToString)
        ' Compares by year, then month, then day, so times of day do not matter: from 31-12-2020
        ' to 01-01-2021 is True at the year check.
        If FromDate.Equals(ToDate) Then
            Return True
        End If


        If FromDate.Year > ToDate.Year Then
            Return False
        End If
        If FromDate.Year < ToDate.Year Then
            Return True
        End If

        If FromDate.Month > ToDate.Month Then
            Return False
        End If
        If FromDate.Month < ToDate.Month Then
            Return True
        End If

        If FromDate.Day > ToDate.Day Then
            Return False
        End If

        Return True
    End Function

    Public Shared Function IsCprValid(ByVal Cpr As String) As Boolean
        Dim isValid As Boolean = True
        If Cpr Is Nothing Then
            Return False
        Else
            ' Hyphens are removed first: "010101-1234" becomes "0101011234".
            Cpr = Cpr.Replace("-", "")
        End If
        ' After that the value must be numeric and exactly 10 characters long.
        If Not IsNumeric(Cpr) Or Not (Cpr.Trim.Length = 10) Then
            'Patientens cpr nummer passer ikke med forskriften.
            isValid = False
        Else
            Try
                ' Digits are weighted 4,3,2,7,6,5,4,3,2,1 and the sum must divide by 11; for
                ' "0101011234" the sum is 35, remainder 2, so it fails. A digit that fails
                ' conversion lands in the Catch and gives False.
                isValid = (4 * Mid(Cpr, 1, 1) + 3 * Mid(Cpr, 2, 1) + 2 * Mid(Cpr, 3, 1) + 7 * Mid(Cpr, 4, 1) + 6 * Mid(Cpr, 5, 1) + 5 * Mid(Cpr, 6, 1) + 4 * Mid(Cpr, 7, 1) + 3 * Mid(Cpr, 8, 1) + 2 * Mid(Cpr, 9, 1) + Mid(Cpr, 10, 1)) Mod 11 = 0
            Catch ex As Exception
                isValid = False
            End Try
        End If
        Return isValid
    End Function

    ''' <summary>
    ''' Tjekker kun de 6 første cifre i cpr
    ''' </summary>
    Public Shared Function IsCprDatePartValid(ByVal Cpr As String) As Boolean
        If Cpr.Length < 6 Then
            Return False
        End If
        Dim cprDelPart = Cpr.Substring(0, 6)
        If Not IsNumeric(cprDelPart) Then
            Return False
        End If
        Dim CprDato As Date
        ' Parsed with invariant-culture date format info; "310299" fails because 31 February does
        ' not exist.
        If Not Date.TryParseExact(cprDelPart, "ddMMyy", New System.Globalization.DateTimeFormatInfo, System.Globalization.DateTimeStyles.None, CprDato) Then
            Return False
        End If

        Return True
    End Function

End Class
