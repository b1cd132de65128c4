Module mCheque

    ''' <summary>
    ''' Converts an amount into words using the language file at LanguagePathName. After commas and
    ''' points are removed, the last two digits are read as cents, so "1,234.56" is read as 1234 and
    ''' 56. An amount that is too long returns an empty string.
    ''' </summary>
    Function strConvert(ByVal strCash As String, ByVal LanguagePathName As String) As String
        Dim G As Integer        'File I/O variable
        Dim R As Long           'Loop counter
        Dim dec As String       'Hold the decimal
        Dim Placesin As Integer 'Places in the user digits
        Dim xA, x2, x3 As Integer    'Place Separators, all countdown Integers
        Dim digitvalue As Double
        Dim Literal(106) As String
        Dim strTemp As String
        Dim strLan() As String
        'Body
        G = FreeFile()
        ' The first line of the file is skipped, so the file needs at least 108 CR LF separated
        ' lines to fill indices 0 to 106.
        FileOpen(G, LanguagePathName, OpenMode.Input)
        'set the language file into an array (skipping the first line)

        strLan = Split(InputString(G, LOF(G)), vbCrLf)
        FileClose(G)

        G = 0


        ' Literal(1) to Literal(99) are looked up by the value of a one or two digit number; 100
        ' to 106 are the fixed words added below.
        For R = 0 To Literal.Length - 1
            Literal(R) = strLan(R + 1)
        Next R
        'Remove any delimiters from the number to be converted
        strTemp = RemoveDelimiters(strCash, ",.")
        'populate temp variables
        x3 = 14
        ' The 14 digit limit allows at most 12 digits before the cents, e.g. 999,999,999,999.99.
        Placesin = strTemp.Length
        x2 = Placesin
        dec = ""
        'This checks the number of digits against x3 to see if there are more or less digits to
        'work with
        If Placesin > x3 Then
            MsgBox("Invalid amount. Amount can't exceed trillion value.", MsgBoxStyle.Exclamation, "Error")
        Else

            'do loop for arrays's [value]
            While x3 > 0
                ' x3 steps through 11, 8, 5, 2 and -1, each positive value counting the digits to
                ' the right of one three-digit group. With "123456", at 5 the group is "1" (xA =
                ' 1), at 2 it is "234", and at -1 the cents "56" are read.
                x3 = x3 - 3
                If x3 > 0 Then
                    If x2 > x3 Then
                        xA = x2 - x3
                        x2 = x3
                        'First digit check 123[4,567] then digits 5,6,7 assigning to xA
                        If xA = 3 Then

                            'This takes the 100's number of the group and does not
                            'include the 10's or 1's of the number then determines the
                            'value of the multiple by the array value in Literal Aray
                            digitvalue = Val(Mid(strTemp, (Placesin - (x3 + 2)), 1))
                            If digitvalue <> 0 Then
                                'This sets the array value to the value of number
                                dec = dec & Literal(digitvalue) & " "
                                'This adds the hundred word to the array
                                dec = dec & Literal(101) & " "
                                ' After a hundreds word only the group's last two digits are read.
                                ' When the hundreds digit is 0, all three are read, which still
                                ' gives 99 or less.
                                xA -= 1
                            End If
                        End If     'end of the If xA = 3 loop
                        'this gets the value of xA (remaining digits) and 
                        'Placesin values
                        digitvalue = Val(Mid(strTemp, Placesin - (x3 + xA - 1), xA))
                        'this sets the value of the double to the array value of the 
                        'digit being broken down
                        If digitvalue <> 0 Then dec = dec & Literal(digitvalue) & " "
                        Select Case x3
                            ' The billion group can only be the leading group, so its word needs
                            ' no zero check.
                            Case 11
                                'This adds the word of Literal(104)
                                dec = dec & Literal(104) & " "
                            Case 8
                                ' With more than 10 digits a billion group comes first, so the
                                ' million group may be "000" and gets no word. As the leading
                                ' group it always gets one.
                                If Placesin > 10 Then
                                    If Mid(strTemp, (Placesin - 10), 3) <> "000" Then
                                        'this adds the Millions unless the group is empty
                                        dec = dec & Literal(103) & " "
                                    End If
                                Else
                                    dec = dec & Literal(103) & " "
                                End If
                            Case 5
                                'this adds the thousands unless the group is empty
                                'with the value of 102, "Thousand"
                                If Placesin > 7 Then
                                    If Mid(strTemp, Placesin - 7, 3) <> "000" Then
                                        dec = dec & Literal(102) & " "
                                    End If
                                Else
                                    dec = dec & Literal(102) & " "
                                End If
                        End Select
                    End If
                Else
                    'This adds the last two digits
                    digitvalue = Val(Mid(strTemp, Placesin + x3, 2))
                    ' strTemp needs at least two digits; with fewer, Mid gets a start below 1 and
                    ' throws.
                    If digitvalue <> 0 Then
                        ' Literal(106) joins whole part and cents only when a whole part was
                        ' written. Zero cents add nothing, so "0.00" gives only Literal(105).
                        If dec <> "" Then dec = dec & Literal(106) & " "
                        dec = dec & Literal(100) & " "
                        dec = dec & Literal(digitvalue) & " "
                    End If
                End If
            End While
            dec = dec & Literal(105) & "."
        End If
        'set value to the string value
        strConvert = dec
    End Function
    ''' <summary>
    ''' Drops every character found in strDelimiter and keeps the rest in order, e.g. "1,234.56"
    ''' with ",." gives "123456". An empty strWord returns "".
    ''' </summary>
    Function RemoveDelimiters(ByVal strWord As String, Optional ByVal strDelimiter As String = ",.;:!?/\<>()^#&%+-* ") As String
        Dim tmp1 As String, strWordNew As String, tmp3 As Boolean 'temporary string
        Dim i As Long, j As Long 'loop counters
        Dim StrWordLength As Long, strDelimiterLength As Long

        strWordNew = ""

        StrWordLength = Len(strWord)
        strDelimiterLength = Len(strDelimiter)

        For i = 1 To StrWordLength
            tmp3 = False

            tmp1 = Mid(strWord, i, 1) 'Read each character of string (extract one letter)
            For j = 1 To strDelimiterLength
                'if extracted letter is not in the delimiter string then do nothing
                'if the extracted letter is in the delimiters string, then flag it
                'so that it won't be added to the strWordNew
                If tmp1 = Mid(strDelimiter, j, 1) Then tmp3 = True
            Next j

            'Add the characters to strWordNew
            If Not tmp3 Then strWordNew = strWordNew & tmp1

        Next i

        RemoveDelimiters = strWordNew 'return strWordNew
    End Function

End Module
