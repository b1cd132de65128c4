''' <summary>
''' Lays out and prints a cheque from an array of Labels indexed as in enuObj. InsertDate fills the
''' date boxes, ShowWord splits the amount in words across two lines, and SetSecureField and
''' InsertSecureChar pad fields with a fill character. InsertSecureChar measures text by copying it
''' into a scratch label and reading that label's width, so callers must pass one in. CheckPrinter
''' and SetPrinter share the "[Default]" marker for choosing a printer, and PrintCheque draws each
''' visible label on the page Graphics at the label's own position.
''' </summary>
Module mChequePrint

    Public DefaultPrinterIndex As Integer

    ''' <summary>
    ''' Vertical gap between the bottom of the cheque and the horizontal ruler in PrintRuler's
    ''' landscape layout, in the same units as the Graphics being drawn on.
    ''' </summary>
    Public Const TopSpace As Long = 500
    Public Const CutHeight As Long = 720

    Public Sub InsertDate(ByVal DateType As Integer, ByVal OriDate As Date, ByVal strFormat As String, ByVal Labels() As Label)
        Dim ctr As Integer
        Dim strDate As String
        ' Labels 5 to 12 are the boxes for day, day, month, month and four year digits, so the
        ' eight characters of ddMMyyyy go one per box in that order.
        strDate = Format$(OriDate, "ddMMyyyy")
        For ctr = 1 To 8
            Labels(ctr + 4).Text = Mid$(strDate, ctr, 1)
        Next
        ' 0 shows the whole date in Labels(0) using strFormat, 1 shows day, month and the last two
        ' year digits, and 2 shows all eight boxes. Any other value only sets the digits and
        ' leaves visibility as it was.
        Select Case DateType

        Case 0
            Labels(0).Text = Format$(OriDate, strFormat)
            Labels(0).Visible = True
            For ctr = 5 To 12
                Labels(ctr).Visible = False
            Next
        Case 1
            Labels(0).Visible = False
            Labels(5).Visible = True
            Labels(6).Visible = True
            Labels(7).Visible = True
            Labels(8).Visible = True
            ' Boxes 9 and 10 hold the first two year digits.
            Labels(9).Visible = False
            Labels(10).Visible = False
            Labels(11).Visible = True
            Labels(12).Visible = True
        Case 2
            Labels(0).Visible = False
            For ctr = 5 To 12
                Labels(ctr).Visible = True
            Next
        End Select
    End Sub

    Public Sub ShowWord(ByVal strLangPath As String, ByVal isUpper As Boolean, ByVal Labels() As Label, ByVal lblTemp As Label, _
    ByVal SecureStyle As Integer, ByVal SecureChar As String)
        Dim strAmt As String
        Dim strWord() As String
        Dim ctrWord As Long
        ' Labels(2) is the amount; its words go to Labels(3) and, on overflow, to Labels(4).
        strAmt = strConvert(Labels(2).Text, strLangPath)
        If isUpper Then
            strAmt = StrConv(strAmt, vbUpperCase)
        Else
            strAmt = StrConv(strAmt, vbProperCase)
        End If
        lblTemp.Font = Labels(3).Font
        lblTemp.Text = strAmt
        ' Styles 4 to 6 pad the words with three fill characters on each side.
        If SecureStyle > 3 And SecureStyle < 7 Then
            InsertSecureChar(lblTemp, SecureChar, "C", lblTemp, 3)
            strAmt = lblTemp.Text
        End If
        Labels(3).Text = ""
        Labels(4).Text = ""
        lblTemp.Text = ""
        lblTemp.AutoSize = True
        ' Words are added to lblTemp one at a time and the whole running text is measured. Once
        ' one word overflows line one, every later word goes to line two, even a short one. Each
        ' line starts with a leading space.
        strWord = Split(strAmt, " ")
        lblTemp.Text = ""
        For ctrWord = 0 To UBound(strWord)
            lblTemp.Text = lblTemp.Text & " " & strWord(ctrWord)
            If lblTemp.Width < Labels(3).Width Then
                Labels(3).Text = Labels(3).Text & " " & strWord(ctrWord)
            Else
                Labels(4).Text = Labels(4).Text & " " & strWord(ctrWord)
            End If

        Next
        ' Styles 1 to 3 fill after the words. If all words fit on line one, that line is filled to
        ' its width and line two is started with one fill character and filled too; otherwise only
        ' line two is filled.
        If SecureStyle > 0 And SecureStyle < 4 Then
            If Labels(4).Text = "" Then
                InsertSecureChar(Labels(3), SecureChar, "L", lblTemp)
                Labels(4).Text = SecureChar
                InsertSecureChar(Labels(4), SecureChar, "L", lblTemp)
            Else
                InsertSecureChar(Labels(4), SecureChar, "L", lblTemp)
            End If
        End If
        ' This only clears the local parameter; the caller's label is unchanged.
        lblTemp = Nothing
    End Sub


    ''' <summary>
    ''' Returns the name only when it matches an installed printer, otherwise the "[Default]" marker
    ''' that SetPrinter understands.
    ''' </summary>
    Public Function CheckPrinter(ByVal PrinterName As String) As String
        Dim blnExist As Boolean
        Dim ctr As Integer
        blnExist = False
        For ctr = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
            If PrinterName = Printing.PrinterSettings.InstalledPrinters(ctr) Then
                blnExist = True
                Exit For
            End If
        Next
        If blnExist Then
            CheckPrinter = PrinterName
        Else
            CheckPrinter = "[Default]"
        End If
    End Function
    Public Sub SetPrinter(ByVal PrinterName As String, ByVal PrintDoc As Printing.PrintDocument)
        Dim ctr As Integer
        If PrinterName <> "[Default]" Then
            PrintDoc.PrinterSettings.PrinterName = PrinterName
        Else
            ' Tries installed printers in turn until the settings report the default one; if none
            ' does, the last printer stays selected.
            For ctr = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
                PrintDoc.PrinterSettings.PrinterName = Printing.PrinterSettings.InstalledPrinters(ctr)
                If PrintDoc.PrinterSettings.IsDefaultPrinter Then
                    Exit For
                End If
            Next
        End If
    End Sub

    Public Sub PrintCheque(ByVal DateType As Integer, ByVal blnPrintDate As Boolean, ByVal Labels() As Label, ByVal ChequeOrientation As Integer, _
                            ByVal ChequeHeight As Single, ByVal gPrinter As Graphics, ByVal DCheque As Printing.PrintDocument)
        Dim i As Integer
        Dim intTop As Integer

        If ChequeOrientation = PageOrientation.Landscape Then
            intTop = 0
        ElseIf ChequeOrientation = PageOrientation.Portrait Then
            intTop = CInt(DCheque.DefaultPageSettings.PaperSize.Height - ChequeHeight)
        End If
        intTop = 0
        ' The Labels array must hold indexes 0 to 14; hidden labels are skipped, and each visible
        ' one is drawn at its Left and at intTop plus its Top.
        For i = 0 To 14
            If Labels(i).Visible = True Then
                Call PrintLabel(i, Labels, intTop, gPrinter)
            End If
        Next i
    End Sub
    Private Sub PrintLabel(ByVal i As Integer, ByVal Labels() As Label, ByVal intTop As Integer, ByVal gPrinter As Graphics)
        ' Label text, font and coordinates are used as they are, so positions must already be in
        ' the Graphics' units.
        gPrinter.DrawString(Labels(i).Text, Labels(i).Font, Brushes.Black, Labels(i).Left, intTop + Labels(i).Top)
    End Sub
    ''' <summary>
    ''' Draws a horizontal scale along intTop across ChequeWidth and a vertical scale down the right
    ''' edge from intRulerTop over ChequeHeight. Ticks fall every intRulerTWIP/intCM units, with a
    ''' number every intRulerTWIP units.
    ''' </summary>
    Private Sub PrintRuler(ByVal ChequeHeight As Single, ByVal ChequeWidth As Single, ByVal g As Graphics, Optional ByVal ChequeOrientation As Integer = PageOrientation.Landscape)

        Dim intTop As Single
        Dim intRulerTWIP As Integer = 1440
        Dim intNumber As Integer
        Dim fSmall As Font
        Dim i As Integer
        Dim intTwipsLeft As Single
        Dim intRulerLength As Single = 375
        Dim intCM As Integer
        Dim intTwips As Single
        Dim strMeasurement As String
        Dim intRulerWidth As Single = 375
        Dim intRulerTop As Single
        Dim intRulerLeft As Single = 100

        If ChequeOrientation = PageOrientation.Landscape Then
            intTop = ChequeHeight + TopSpace
            intRulerTop = 500
        ElseIf ChequeOrientation = PageOrientation.Portrait Then
            ' Negating the length and the offset puts the ticks and numbers on the other side of
            ' the line. intTop is never set for Portrait, so it stays 0.
            intRulerLength = intRulerLength * -1
            intRulerLeft = intRulerLeft * -1 * 3
            intRulerTop = intTop
        End If

        ' Ten divisions per 1440 units for centimetres, twenty for inches.
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            strMeasurement = "CM"
            intCM = 10
        Else
            strMeasurement = "Inch"
            intCM = 20
        End If

        fSmall = New Font("Tahoma", 9, FontStyle.Regular)

        g.DrawLine(Pens.Black, 0, intTop, ChequeWidth, intTop)
        g.DrawString(strMeasurement, fSmall, Brushes.Black, 5, intTop + intRulerLeft)

        intTwips = intRulerTWIP / intCM
        intNumber = 1

        ' For intCM = 10, ticks fall every 144: i = 10 gets a full tick and a number, i = 7 (Int
        ' of 7.5) 40% length, i = 5 70%, and 2.5 matches no integer i, so the rest get 20%. For
        ' intCM = 20, ticks fall every 72: 20 is full, 15 and 5 are 40%, and 10 is 70%. The width
        ' is checked only between whole blocks of ticks, so the last block can run up to 1440 past
        ' ChequeWidth.
        Do While intTwips < ChequeWidth
            For i = 1 To intCM
                If i = intCM Then
                    g.DrawLine(Pens.Black, intTwips, intTop - intRulerLength, intTwips, intTop)
                    g.DrawString(intNumber.ToString, fSmall, Brushes.Black, intTwips, intTop + intRulerLeft)
                ElseIf i = Int(intCM * 0.75) Then
                    intTwipsLeft = intTop - (intRulerLength * 0.4)
                    g.DrawLine(Pens.Black, intTwips, intTwipsLeft, intTwips, intTop)
                ElseIf i = Int(intCM * 0.5) Then
                    intTwipsLeft = intTop - (intRulerLength * 0.7)
                    g.DrawLine(Pens.Black, intTwips, intTwipsLeft, intTwips, intTop)
                ElseIf i = intCM * 0.25 Then
                    intTwipsLeft = intTop - (intRulerLength * 0.4)
                    g.DrawLine(Pens.Black, intTwips, intTwipsLeft, intTwips, intTop)
                Else
                    intTwipsLeft = intTop - (intRulerLength * 0.2)
                    g.DrawLine(Pens.Black, intTwips, intTwipsLeft, intTwips, intTop)
                End If
                intTwips = intTwips + intRulerTWIP / intCM
            Next i
            intNumber = intNumber + 1
        Loop

        ' Mirrors the horizontal scale, with ticks reaching left from x = ChequeWidth and numbers
        ' 20 units to the right of it.
        g.DrawLine(Pens.Black, ChequeWidth, intRulerTop + 0, ChequeWidth, intRulerTop + ChequeHeight)
        intTwips = intRulerTWIP / intCM
        intNumber = 1
        Do While intTwips < ChequeHeight
            For i = 1 To intCM
                If i = intCM Then
                    g.DrawLine(Pens.Black, ChequeWidth - intRulerWidth, intRulerTop + intTwips, ChequeWidth, intRulerTop + intTwips)
                    g.DrawString(intNumber.ToString, fSmall, Brushes.Black, ChequeWidth + 20, intRulerTop + intTwips)
                ElseIf i = Int(intCM * 0.75) Then
                    intTwipsLeft = ChequeWidth - (intRulerWidth * 0.4)
                    g.DrawLine(Pens.Black, intTwipsLeft, intRulerTop + intTwips, ChequeWidth, intRulerTop + intTwips)
                ElseIf i = Int(intCM * 0.5) Then
                    intTwipsLeft = ChequeWidth - (intRulerWidth * 0.7)
                    g.DrawLine(Pens.Black, intTwipsLeft, intRulerTop + intTwips, ChequeWidth, intRulerTop + intTwips)
                ElseIf i = intCM * 0.25 Then
                    intTwipsLeft = ChequeWidth - (intRulerWidth * 0.4)
                    g.DrawLine(Pens.Black, intTwipsLeft, intRulerTop + intTwips, ChequeWidth, intRulerTop + intTwips)
                Else
                    intTwipsLeft = ChequeWidth - (intRulerWidth * 0.2)
                    g.DrawLine(Pens.Black, intTwipsLeft, intRulerTop + intTwips, ChequeWidth, intRulerTop + intTwips)
                End If
                intTwips = intTwips + intRulerTWIP / intCM
            Next i
            intNumber = intNumber + 1
        Loop

    End Sub

    ''' <summary>
    ''' Styles 1 and 4 fill after the amount, 2 and 5 before it, and 3 and 6 on both sides, each to
    ''' the field's width; 0 or any other value leaves Labels(2) as it is.
    ''' </summary>
    Public Sub SetSecureField(ByVal SecStyle As Integer, ByVal SecureChar As String, ByVal Labels() As Label, ByVal TempLabel As Label)
        Select Case SecStyle
        Case 0

        Case 1
            InsertSecureChar(Labels(2), SecureChar, "L", TempLabel)
        Case 2
            InsertSecureChar(Labels(2), SecureChar, "R", TempLabel)
        Case 3
            InsertSecureChar(Labels(2), SecureChar, "C", TempLabel)
        Case 4
            InsertSecureChar(Labels(2), SecureChar, "L", TempLabel)
        Case 5
            InsertSecureChar(Labels(2), SecureChar, "R", TempLabel)
        Case 6
            InsertSecureChar(Labels(2), SecureChar, "C", TempLabel)
        End Select

    End Sub

    ''' <summary>
    ''' The field is changed only when it is not empty, its text still fits and there is a fill
    ''' character, which an empty SecureChar is not: it would never widen the text. The width checks
    ''' only mean anything if TempLabel auto-sizes. A SecureCharLength of 0 fills to the field
    ''' width. A positive value adds that many characters, less whatever the trimming below removes.
    ''' </summary>
    Public Sub InsertSecureChar(ByVal LabelField As Label, ByVal SecureChar As String, ByVal LabelAlign As Char, _
                                ByVal TempLabel As Label, Optional ByVal SecureCharLength As Integer = 0)
        Dim ctr As Integer
        TempLabel.Text = LabelField.Text
        TempLabel.Font = LabelField.Font
        If TempLabel.Width <= LabelField.Width And LabelField.Text <> "" And SecureChar <> "" Then
            Select Case LabelAlign
            Case "L"
                ' The space separates the text from the fill, and the final Left drops one
                ' character. With a one-character SecureChar and a length of 3, the loop adds four
                ' and three remain.
                TempLabel.Text = TempLabel.Text & " "
                If SecureCharLength = 0 Then
                    Do While TempLabel.Width + 5 < LabelField.Width
                        TempLabel.Text = TempLabel.Text & SecureChar
                    Loop
                Else
                    For ctr = 1 To SecureCharLength + 1
                        TempLabel.Text = TempLabel.Text & SecureChar
                    Next
                End If
                LabelField.Text = Left(TempLabel.Text, TempLabel.Text.Length - 1)
            Case "C"
                If SecureCharLength = 0 Then
                    ' Fill goes on both sides until the width is within 5 of the field; the Mid$
                    ' then drops only the first character, so the left side ends one short.
                    TempLabel.Text = " " & TempLabel.Text & " "
                    Do While TempLabel.Width + 5 < LabelField.Width
                        TempLabel.Text = SecureChar & TempLabel.Text & SecureChar
                    Loop
                    LabelField.Text = Mid$(TempLabel.Text, 2, TempLabel.Text.Length - 1)
                Else
                    ' With a length, the field itself is padded one fill character per side per
                    ' pass, so 3 gives three on each side.
                    LabelField.Text = " " & LabelField.Text & " "
                    For ctr = 1 To SecureCharLength
                        LabelField.Text = SecureChar & LabelField.Text & SecureChar
                    Next
                End If
            Case "R"

                ' The closing Right drops the first two characters. With a one-character
                ' SecureChar and a length of 3, four are added and two remain before the space.
                TempLabel.Text = " " & TempLabel.Text
                If SecureCharLength = 0 Then
                    Do While TempLabel.Width + 5 < LabelField.Width
                        TempLabel.Text = SecureChar & TempLabel.Text
                    Loop
                Else
                    For ctr = 1 To SecureCharLength + 1
                        TempLabel.Text = SecureChar & TempLabel.Text
                    Next
                End If
                LabelField.Text = Microsoft.VisualBasic.Right(TempLabel.Text, TempLabel.Text.Length - 2)
            End Select
        End If
    End Sub

End Module
