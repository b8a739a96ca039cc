''' <summary>
''' Converts loosely typed values from records, text and scraped pages into doubles, strings and
''' dates, falling back to zero, blank or a fixed default date instead of throwing. Most functions
''' assign the fallback first and work inside a Try, so after an exception, logged through
''' WriteToErrorLog, the last assigned value is returned. The date parsers cut day and year out of
''' the text by position but find the month by searching the whole text for English or French
''' fragments. MakeZeroIfNull underlies RoundMyNumber, ReturnDateFromText and ConvertToDouble.
''' </summary>
Module modValidation
    Private msModuleName As String = "modValidation"

    ''' <summary>
    ''' Input that passes IsNumeric comes back as a Double; anything else, Nothing included, yields
    ''' ValueIfNull converted to Double when its text is non-empty, else 0. With ValueIfNull -1,
    ''' "abc" gives -1; a non-numeric ValueIfNull such as "n/a" fails that conversion and the Catch
    ''' returns 0.
    ''' </summary>
    Function MakeZeroIfNull(ByVal oValue As Object, Optional ByVal ValueIfNull As Object = "") As Double
        MakeZeroIfNull = 0
        Try
            If IsNumeric(oValue) Then
                MakeZeroIfNull = CDbl(oValue)
            Else
                If CStr(ValueIfNull) <> "" Then
                    MakeZeroIfNull = ValueIfNull
                Else
                    MakeZeroIfNull = 0
                End If
            End If

        Catch ex As Exception
            MakeZeroIfNull = 0
        End Try
    End Function

    ''' <summary>
    ''' True when the two values differ by less than the global gdTolerence, in either order; any
    ''' exception is logged and gives False.
    ''' </summary>
    Public Function WithinTolerence(ByVal dValue1 As Double, ByVal dValue2 As Double) As Boolean
        Dim Result As Boolean = False
        Try
            Result = False
            If dValue1 = dValue2 Then
                Result = True
            Else
                Dim dDifference = dValue2 - dValue1
                If dDifference = 0 Then
                    Result = True
                Else

                    If dDifference > 0 Then
                    Else
                        ' Subtracting a value from itself twice negates it: for 1.3 against 1.0
                        ' the difference -0.3 becomes 0.3, and because the test below is strict, a
                        ' difference exactly equal to gdTolerence fails.
                        dDifference = dDifference - dDifference - dDifference
                    End If
                    If dDifference < gdTolerence Then
                        Result = True
                    End If
                End If
            End If
            WithinTolerence = Result
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WithinTolerence", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Rounds half away from zero, so 2.5 at 0 decimals gives 3 and -2.5 gives -3, instead of
    ''' Math.Round's default to-even rule; non-numeric input rounds to 0, and an exception returns
    ''' 0.
    ''' </summary>
    Function RoundMyNumber(ByVal oValue As Object, ByVal NumberOfDecimals As Integer) As Double
        RoundMyNumber = 0
        Try
            Dim sTemp As String = Math.Round(MakeZeroIfNull(oValue), NumberOfDecimals, MidpointRounding.AwayFromZero)
            Return (MakeZeroIfNull(sTemp))
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "RoundMyNumber", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Parses text like "March 5, 2021" or "5 mars 2021": once commas are removed, the day is the
    ''' first token when it is a positive number and the middle token otherwise, the year is the
    ''' last token, and the month comes from MonthNumberFromText over the whole text. A zero day,
    ''' month or year leaves the default date.
    ''' </summary>
    Public Function ReturnDateFromText(ByVal sText As String) As Date
        ReturnDateFromText = "1970-01-01 0:00:00"
        Try
            sText = sText.Replace(",", "")
            Dim pos1 As Integer = InStr(sText, " ")
            Dim pos2 As Integer = InStrRev(sText, " ")
            ' InStr is 1-based and Substring 0-based, so pos1 already points past the first space:
            ' in "March 5 2021" pos1 is 6 and pos2 is 8, giving "March", "5" and "2021".
            Dim sDay1 As String = sText.Substring(0, pos1).Trim
            Dim sDay2 As String = sText.Substring(pos1, pos2 - pos1).Trim
            Dim sYear As String = sText.Substring(pos2).Trim
            Dim iDay As Integer = 0
            Dim iMonth As Integer = MonthNumberFromText(sText)
            Dim iYear As Integer = MakeZeroIfNull(sYear)
            If MakeZeroIfNull(sDay1) > 0 Then
                iDay = MakeZeroIfNull(sDay1)
            Else
                iDay = MakeZeroIfNull(sDay2)
            End If
            If iDay > 0 And iMonth > 0 And iYear > 0 Then
                Return DateSerial(iYear, iMonth, iDay)
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnDateFromText", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Every test runs with no early exit, so when several fragments match, the later month wins;
    ''' no match gives 0. Accents are stripped first, so "Février" matches "FE" for 2, and "Août"
    ''' still matches "AO" for 8 even though RemoveAccents does not map Û.
    ''' </summary>
    Function MonthNumberFromText(ByVal sText As String) As Integer
        MonthNumberFromText = 0
        Try
            Dim smonthName As String = RemoveAccents(sText).ToUpper
            If smonthName.Contains("JAN") Then MonthNumberFromText = 1
            If smonthName.Contains("FE") Then MonthNumberFromText = 2
            If smonthName.Contains("MAR") Then MonthNumberFromText = 3
            If smonthName.Contains("APR") Or smonthName.Contains("AVR") Then MonthNumberFromText = 4
            If smonthName.Contains("MAI") Or smonthName.Contains("MAY") Then MonthNumberFromText = 5
            If smonthName.Contains("UIN") Or smonthName.Contains("JUN") Then MonthNumberFromText = 6
            If smonthName.Contains("JUIL") Or smonthName.Contains("JUL") Then MonthNumberFromText = 7
            If smonthName.Contains("AO") Or smonthName.Contains("AUG") Then MonthNumberFromText = 8
            If smonthName.Contains("SEP") Then MonthNumberFromText = 9
            If smonthName.Contains("OC") Then MonthNumberFromText = 10
            If smonthName.Contains("NO") Then MonthNumberFromText = 11
            If smonthName.Contains("DE") Then MonthNumberFromText = 12
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MonthNumberFromText", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Nothing, DBNull and text that is blank after trimming all give Nothing; any other value is
    ''' returned as the same object, and exceptions are swallowed.
    ''' </summary>
    Function ReturnNothingIfNull(ByVal oValue As Object) As Object
        ReturnNothingIfNull = Nothing
        Try
            If oValue Is Nothing Then
            Else
                If IsDBNull(oValue) Then
                Else
                    If oValue.ToString.Trim = "" Then
                    Else
                        ReturnNothingIfNull = oValue
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Gives ValueIfNull for Nothing or DBNull and otherwise the value as a String; unlike
    ''' ObjectToString, whitespace-only text is kept.
    ''' </summary>
    Function MakeBlankIfNull(ByVal oValue As Object, Optional ByVal ValueIfNull As Object = "") As String
        MakeBlankIfNull = ValueIfNull
        Try
            If oValue Is Nothing Then
            Else
                If IsDBNull(oValue) Then
                Else
                    MakeBlankIfNull = oValue
                End If
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MakeBlankIfNull", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Expects a dash-separated day, month and four-digit year: for "05-Mar-2021", pos1 is 3 so the
    ''' day is "05", pos2 is 7 so the year is the four characters from index 7, and
    ''' NumbericMonthFromText supplies 3.
    ''' </summary>
    Public Function DateFromClearView(ByVal sDate As String) As Date
        DateFromClearView = "1970-01-01"
        Try
            Dim pos1 As Integer = InStr(sDate, "-")
            Dim pos2 As Integer = InStr(pos1 + 1, sDate, "-")
            Dim iDay As Integer = sDate.Substring(0, pos1 - 1)
            Dim iMonth As Integer = NumbericMonthFromText(sDate)
            Dim iYear As Integer = sDate.Substring(pos2, 4)
            DateFromClearView = DateSerial(iYear, iMonth, iDay)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DateFromClearView", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' As in MonthNumberFromText the last match wins, but accents are not stripped, so French names
    ''' match only in their accented upper-case form such as "AOÛT"; "Aout" yields 0.
    ''' </summary>
    Public Function NumbericMonthFromText(ByVal sText As String) As Integer
        NumbericMonthFromText = 0
        Try
            If sText.ToUpper.Contains("JAN") Then NumbericMonthFromText = 1
            If sText.ToUpper.Contains("FÉVR") Or sText.ToUpper.Contains("FEB") Then NumbericMonthFromText = 2
            If sText.ToUpper.Contains("MARS") Or sText.ToUpper.Contains("MAR") Then NumbericMonthFromText = 3
            If sText.ToUpper.Contains("AVR") Or sText.ToUpper.Contains("APR") Then NumbericMonthFromText = 4
            If sText.ToUpper.Contains("MAI") Or sText.ToUpper.Contains("MAY") Then NumbericMonthFromText = 5
            If sText.ToUpper.Contains("JUIN") Or sText.ToUpper.Contains("JUN") Then NumbericMonthFromText = 6
            If sText.ToUpper.Contains("JUIL") Or sText.ToUpper.Contains("JUL") Then NumbericMonthFromText = 7
            If sText.ToUpper.Contains("AOÛT") Or sText.ToUpper.Contains("AUG") Then NumbericMonthFromText = 8
            If sText.ToUpper.Contains("SEP") Then NumbericMonthFromText = 9
            If sText.ToUpper.Contains("OCT") Then NumbericMonthFromText = 10
            If sText.ToUpper.Contains("NOV") Then NumbericMonthFromText = 11
            If sText.ToUpper.Contains("DÉC") Or sText.ToUpper.Contains("DEC") Then NumbericMonthFromText = 12
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "NumbericMonthFromText", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' The default prompt is in English only when gsLangage is exactly "English"; the function
    ''' returns True only when the user answers Yes.
    ''' </summary>
    Public Function ConfirmDeletion(Optional ByVal sMessage As String = "") As Boolean
        If sMessage = "" Then
            If gsLangage = "English" Then
                sMessage = "Are you sure you want to Delete?"
            Else
                sMessage = "Êtes vous sur de vouloir supprimer?"
            End If
        End If

        If MsgBox(sMessage, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ConfirmDeletion = True
        Else
            ConfirmDeletion = False
        End If
    End Function

    ''' <summary>
    ''' Letters outside this fixed list, such as Û or È, pass through unchanged; a Nothing argument
    ''' throws, is logged and gives an empty string.
    ''' </summary>
    Public Function RemoveAccents(ByVal sText As String) As String
        RemoveAccents = ""
        Try
            RemoveAccents = sText.Replace("é", "e").Replace("É", "E") _
            .Replace("â", "a").Replace("Ç", "C").Replace("ä", "a") _
            .Replace("â", "a").Replace("à", "a").Replace("ç", "c") _
            .Replace("ê", "e").Replace("ë", "e").Replace("è", "e") _
            .Replace("ï", "i").Replace("î", "i") _
            .Replace("ô", "o").Replace("ö", "o") _
            .Replace("Ö", "O").Replace("Ü", "U")
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "RemoveAccents", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Values that are blank after trimming, including DBNull whose text is empty, give "";
    ''' anything else keeps its untrimmed text.
    ''' </summary>
    Public Function ObjectToString(ByVal oObject As Object) As String
        ObjectToString = ""
        Try
            If oObject Is Nothing Then
                ObjectToString = ""
            Else
                If oObject.ToString.Trim = "" Then
                    ObjectToString = ""
                Else
                    ObjectToString = oObject.ToString
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ObjectToString", ex.Message, Erl)
        End Try
    End Function

    ''' <summary>
    ''' Every separator is removed and the resulting digits are divided by 100, so the text is taken
    ''' to carry exactly two decimals, and parentheses mark a negative: "(1,234.56)" becomes 123456,
    ''' then -123456, then -1234.56. Nothing, DBNull and non-numeric text give 0.
    ''' </summary>
    Public Function ConvertToDouble(ByVal oValue As Object) As Double
        ConvertToDouble = 0
        Try
            If oValue Is Nothing Then
                ConvertToDouble = 0
                Exit Function
            End If
            If IsDBNull(oValue) Then
                ConvertToDouble = 0
                Exit Function
            End If
            Dim bNegativeValue = oValue.ToString.Contains("(")
            Dim sTemp As String = oValue.ToString.Replace(" ", "").Replace(",", "").Replace(".", "").Replace("(", "").Replace(")", "")
            If IsNumeric(sTemp) Then
            Else
                ConvertToDouble = 0
                Exit Function
            End If
            Dim dTemp As Double = CDbl(sTemp)
            If bNegativeValue Then dTemp = dTemp - dTemp - dTemp
            ConvertToDouble = MakeZeroIfNull(dTemp / 100)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ConvertToDouble", ex.Message, Erl)
        End Try
    End Function

End Module
