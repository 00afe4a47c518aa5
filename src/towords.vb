''' <summary>
''' Spells out a non-negative amount in English words using the Indian grouping of crore, lakh and
''' thousand, then appends any paise and the word "Only". AmountToWords peels the leading group off
''' the integer part by digit count, and the group sizes follow the crore, lakh and thousand places.
''' Each group is spelled by ThreeDigitToWord or TwoDigitToWord, which fall back on Word for single
''' numbers and scale names. No state is shared between calls; each function builds and returns its
''' own string.
''' </summary>
Public Class towords

    Private Function ThreeDigitToWord(ByVal intNum1 As Short) As String

        ' Converting the Short gives its plain decimal digits, so the string length is the count
        ' of significant digits.
        Dim strNum As String = intNum1
        Dim i As Short
        Dim strTemp, strNum1 As String

        i = Len(strNum)

        strNum1 = ""
        While i > 0
            i = Len(strNum)
            Select Case i
                Case 3
                    strTemp = Mid(strNum, 1, 1)
                    ' The single hundreds digit is at most 9, so TwoDigitToWord just returns its
                    ' Word.
                    strNum1 = strNum1 & " " & TwoDigitToWord(strTemp)
                    strNum1 = strNum1 & " " & Word(100)
                    strNum = Mid(strNum, 2, i)
                Case 2, 1
                    strNum1 = strNum1 & " " & TwoDigitToWord(strNum)
                    strNum = "0"
            End Select
            ' Int drops leading zeros left after removing the hundreds digit: "05" becomes "5" and
            ' takes the one-digit case, while "00" becomes 0 and ends the loop. So 305 gives
            ' "Three Hundred Five" and 300 gives "Three Hundred".
            strNum = Int(strNum)
            If Int(strNum) = 0 Then
                i = 0
            End If
        End While


        ThreeDigitToWord = LTrim(strNum1)
    End Function

    Private Function TwoDigitToWord(ByVal intNum As Short) As String

        Dim strNum1 As String
        Dim intDivider, intNextDigit As Short

        strNum1 = ""
        ' Values up to 19 have their own words; larger ones are split into a tens word and a units
        ' word.
        If intNum > 19 Then
            While intNum > 0
                ' The divider is 10 raised to one less than the digit count, e.g. 10 for 47, or 1
                ' once only a single digit is left.
                intDivider = CShort("1" & New String("0", Len(CStr(intNum)) - 1))
                intNextDigit = Int(intNum / intDivider) * intDivider
                strNum1 = strNum1 & Space(1) & Word(intNextDigit)
                ' Taking the remainder by the tens value leaves the units. For 47 the first pass
                ' gives "Forty" and leaves 7. The second pass gives "Seven" and leaves 0, ending
                ' the loop. For 40 the loop stops after "Forty".
                intNum = intNum Mod intNextDigit
            End While
        Else
            strNum1 = Word(intNum)
        End If

        TwoDigitToWord = LTrim(strNum1)

    End Function

    Private Function Word(ByVal lngNum As Integer) As String

        Dim strWord As String

        ' Only the listed values have a word; any other value matches no case.
        Select Case lngNum
            Case 1
                strWord = "One"
            Case 2
                strWord = "Two"
            Case 3
                strWord = "Three"
            Case 4
                strWord = "Four"
            Case 5
                strWord = "Five"
            Case 6
                strWord = "Six"
            Case 7
                strWord = "Seven"
            Case 8
                strWord = "Eight"
            Case 9
                strWord = "Nine"
            Case 10
                strWord = "Ten"
            Case 11
                strWord = "Eleven"
            Case 12
                strWord = "Twelve"
            Case 13
                strWord = "Thirteen"
            Case 14
                strWord = "Fourteen"
            Case 15
                strWord = "Fifteen"
            Case 16
                strWord = "Sixteen"
            Case 17
                strWord = "Seventeen"
            Case 18
                strWord = "Eighteen"
            Case 19
                strWord = "Nineteen"
            Case 20
                strWord = "Twenty"
            Case 30
                strWord = "Thirty"
            Case 40
                strWord = "Forty"
            Case 50
                strWord = "Fifty"
            Case 60
                strWord = "Sixty"
            Case 70
                strWord = "Seventy"
            Case 80
                strWord = "Eighty"
            Case 90
                strWord = "Ninety"
            Case 100
                strWord = "Hundred"
            Case 1000
                strWord = "Thousand"
            Case 100000
                strWord = "Lakh"
            Case 1000000
                strWord = "Million"
            Case 10000000
                strWord = "Crore"
            Case 1000000000
                strWord = "Billion"
        End Select

        Word = strWord

    End Function

    Public Function AmountToWords(ByVal varNum) As String
        Dim digits, dot_pos As Short
        Dim strNum, strNum1, strNum2 As String

        ' Rounding to two places keeps at most two fraction digits for the paise part.
        varNum = Math.Round(varNum, 2)
        strNum = Int(varNum)
        digits = Len(strNum)
        strNum1 = ""

        ' The digit count picks the group. Ten, nine or eight digits give three, two or one crore
        ' digits; seven or six give lakh digits; five or four give thousand digits. For 1234567
        ' this yields "Twelve Lakh", then "Thirty Four Thousand", then "Five Hundred Sixty Seven".
        While digits > 0
            digits = Len(strNum)
            Select Case digits
                Case 10
                    strNum2 = Mid(strNum, 1, 3)
                    strNum1 = strNum1 & " " & ThreeDigitToWord(strNum2)
                    strNum1 = strNum1 & " " & Word(10000000)
                    strNum = Mid(strNum, 4, digits)
                Case 9
                    strNum2 = Mid(strNum, 1, 2)
                    strNum1 = strNum1 & " " & TwoDigitToWord(strNum2)
                    strNum1 = strNum1 & " " & Word(10000000)
                    strNum = Mid(strNum, 3, digits)
                Case 8
                    strNum2 = Mid(strNum, 1, 1)
                    strNum1 = strNum1 & " " & Word(CInt(strNum2))
                    strNum1 = strNum1 & " " & Word(10000000)
                    strNum = Mid(strNum, 2, digits)
                Case 7
                    strNum2 = Mid(strNum, 1, 2)
                    strNum1 = strNum1 & " " & TwoDigitToWord(strNum2)
                    strNum1 = strNum1 & " " & Word(100000)
                    strNum = Mid(strNum, 3, digits)
                Case 6
                    strNum2 = Mid(strNum, 1, 1)
                    strNum1 = strNum1 & " " & Word(CInt(strNum2))
                    strNum1 = strNum1 & " " & Word(100000)
                    strNum = Mid(strNum, 2, digits)
                Case 5
                    strNum2 = Mid(strNum, 1, 2)
                    strNum1 = strNum1 & " " & TwoDigitToWord(strNum2)
                    strNum1 = strNum1 & " " & Word(1000)
                    strNum = Mid(strNum, 3, digits)
                Case 4
                    strNum2 = Mid(strNum, 1, 1)
                    strNum1 = strNum1 & " " & Word(CInt(strNum2))
                    strNum1 = strNum1 & " " & Word(1000)
                    strNum = Mid(strNum, 2, digits)
                Case 3
                    strNum1 = strNum1 & " " & ThreeDigitToWord(strNum)
                    strNum = "0"
                Case 2
                    strNum1 = strNum1 & " " & TwoDigitToWord(strNum)
                    strNum = "0"
                Case 1
                    strNum1 = strNum1 & " " & Word(strNum)
                    strNum = "0"
                Case Else
                    MsgBox("Invalid Number")
                    Exit Function
            End Select
            ' After a group is removed, a remainder that is all zeros (e.g. "00000") ends the
            ' loop, so no empty lower groups are spelled.
            If Int(strNum) = 0 Then
                digits = 0
            End If
            ' Dropping leading zeros makes the next length count only significant digits, so
            ' "0567" is handled as the three-digit case.
            strNum = Int(strNum)
        End While

        ' Only "." is searched for, so the amount's string form must use it as decimal separator.
        ' A whole amount written with zero decimals (a Decimal such as 250.00) has no paise.
        dot_pos = InStr(1, varNum, ".", vbBinaryCompare)
        If dot_pos > 0 And varNum <> Int(varNum) Then
            ' Mid returns only the characters that exist past the dot, and after rounding there
            ' are at most two.
            strNum = Mid(varNum, dot_pos + 1, dot_pos + 2)
            If Len(strNum) = 1 Then
                ' A single fraction digit is in tenths, so 12.5 becomes "50" and is read as Fifty
                ' paise.
                strNum = strNum & "0"
            End If
            strNum1 = strNum1 & " and Paise " & TwoDigitToWord(strNum)
        End If

        strNum1 = strNum1 & " Only"

        AmountToWords = LTrim(strNum1)
    End Function
End Class
