' Draws a worked base-conversion solution on a fresh bitmap at each paint, using the shared
' Graphics field g, and shows it in PictureBox1. The paint handler first splits main.rFormatString
' into the StResult slots and prints the answer line. It then picks a layout from the source and
' target bases: repeated division for the integer part, repeated multiplication for a decimal
' fraction, and an expanded positional sum for non-decimal input. For a non-decimal source, the
' expanded-sum step rewrites StResult(5) and StResult(6) with the decimal value, so it must run
' before the division and multiplication steps that read those slots. The three solution helpers
' take the x and y layout cursor by reference and move it as they draw, and the paint handler adds
' fixed offsets between sections.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Public Class reshenie
    ''' <summary>
    ''' Every drawing helper draws through this field. It holds a valid Graphics only inside the
    ''' paint handler, between its creation and its disposal, so the helpers can only run from
    ''' there.
    ''' </summary>
    Dim g As Graphics
    ''' <summary>
    ''' Slots 1 to 6 hold the parsed parts of the result string, and slot 0 is never used: 1 is the
    ''' source number, 2 its base, 3 the answer text, 4 the target base, 5 the integer part and 6
    ''' the fraction with its leading point.
    ''' </summary>
    Dim StResult(6) As String

    ''' <summary>
    ''' The indexes in use are 0 for black text, 1 for blue results, 2 for red markers, 4 for green
    ''' digit symbols and 7 for white, which hides padding zeros.
    ''' </summary>
    Dim myBrush() As Brush = _
    {Brushes.Black, Brushes.Blue, Brushes.Red, _
     Brushes.Pink, Brushes.Green, Brushes.Brown, _
     Brushes.Orange, Brushes.White}
    ''' <summary>
    ''' Red is for division corners and underlines, blue for arrows, and gray for the ellipses
    ''' around result digits.
    ''' </summary>
    Dim myPen As New Pen(Color.Red, 1)
    Dim myPenB As New Pen(Color.Blue, 1)
    Dim myPenR As New Pen(Color.Gray, 1)

    Dim myFont1 As New Font("Tahoma", 13)
    Dim myFont2 As New Font("Tahoma", 8)
    Dim myFont3 As New Font("Tahoma", 16)
    Dim myFontHead1 As New Font("Tahoma", 20)
    Dim myFontHead2 As New Font("Tahoma", 14)

    ''' <summary>
    ''' This is the layout cursor, passed by reference to the helpers; the paint handler resets it
    ''' before each section.
    ''' </summary>
    Dim x As Integer = 10
    Dim y As Integer = 10

    Private Sub reshenie_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The canvas is a fixed 1000 x 1200, so anything drawn beyond it is cut off, and
        ' PictureBox1 is sized to it at the end.
        Dim newbmp As New Bitmap(1000, 1200)
        g = Graphics.FromImage(newbmp)
        g.Clear(Color.White)

        ' Parsing runs on every paint, so the slots follow the current main.rFormatString.
        Rasbor_StringResult(main.rFormatString, StResult)
        x = 10
        y = 10
        g.DrawString("Ответ: ", myFontHead1, myBrush(0), x, y)
        x = 10
        y = y + 40
        ShowOtvet(main.rFormatString, x, y)
        x = 10
        y = y + 40
        g.DrawString("Решение: ", myFontHead1, myBrush(0), x, y)
        ' StResult(2) is text, and comparing it with the number 10 converts it, so a source base
        ' of 10 selects the decimal branches.
        If StResult(2) = 10 Then
            ' A source without a decimal point leaves StResult(6) empty, so only the division of
            ' the whole number is shown.
            If StResult(6) = "" Then
                g.DrawString("Алгоритм целочисленного деления: ", myFontHead2, myBrush(0), x, y + 40)
                y = y + 70
                Reshenie1(StResult(1), StResult(4), x, y)
            Else
                ' For a decimal source with a fraction, the integer part StResult(5) is divided,
                ' and the fraction StResult(6), which keeps its leading point, is multiplied.
                g.DrawString("1) Алгоритм целочисленного деления челой части: ", myFontHead2, myBrush(0), x, y + 40)
                y = y + 70
                Reshenie1(StResult(5), StResult(4), x, y)
                x = 10
                y = y + 10
                g.DrawString("2) Алгоритм умножения дробной части: ", myFontHead2, myBrush(0), x, y + 70)
                x = 60
                y = y + 100
                Reshenie2(StResult(6), StResult(4), x, y)
            End If
        Else
            ' For a non-decimal source with target base 10, the expanded sum already is the whole
            ' answer.
            If StResult(4) = "10" Then
                g.DrawString("Алгоритм представления числа в развернутой форме: ", myFontHead2, myBrush(0), x, y + 40)
                y = y + 70
                Reshenie3(StResult(1), CInt(StResult(2)), x, y, StResult)
            Else
                g.DrawString("1) Алгоритм представления числа в развернутой форме: ", myFontHead2, myBrush(0), x, y + 40)
                y = y + 70
                Reshenie3(StResult(1), CInt(StResult(2)), x, y, StResult)
                y = y + 40
                x = 10
                g.DrawString("2) Алгоритм целочисленного деления челой части: ", myFontHead2, myBrush(0), x, y + 40)
                y = y + 70
                ' At this point StResult(5) is the decimal integer part written by Reshenie3, not
                ' the source digits.
                Reshenie1(StResult(5), StResult(4), x, y)
                ' Reshenie3 stores "." when the value has no fractional part, so the fraction step
                ' is skipped for that, for an empty slot and for "0".
                If StResult(6) <> "" And StResult(6) <> "0" And StResult(6) <> "." Then
                    x = 10
                    y = y + 10
                    g.DrawString("3) Алгоритм умножения дробной части: ", myFontHead2, myBrush(0), x, y + 70)
                    x = 60
                    y = y + 100
                    Reshenie2(StResult(6), StResult(4), x, y)
                End If
            End If
        End If

        ' The previous paint's bitmap and this paint's graphics are released, so repaints hold no
        ' more than one bitmap.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = newbmp
        g.Dispose()
        PictureBox1.SetBounds(0, 0, newbmp.Width, newbmp.Height)
    End Sub

    ''' <summary>
    ''' Splits the result text at its delimiters, using the 0-based i for Substring and 1-based
    ''' positions for Mid, hence the +1 to +3 offsets. In "13[10]=…", '[' at index 2 gives Left =
    ''' "13" and k = 4, the 1-based position after the bracket; ']' at index 5 then gives Mid(text,
    ''' 4, 2) = "10".
    ''' </summary>
    Private Sub Rasbor_StringResult(ByVal myText As String, ByRef StResult() As String)
        ' Первый символ строки имеет индекс 0
        Dim j As String
        Dim k As Integer = 0
        For i As Integer = 0 To Len(myText) - 1
            j = myText.Substring(i, 1)
            If j = "[" Then
                StResult(1) = Microsoft.VisualBasic.Strings.Left(myText, i)
                k = i + 2
            End If
            If j = "]" Then
                StResult(2) = Mid(myText, k, i + 1 - k)
            End If
            ' k skips the '=' and the one character after it, so slot 3 starts at the second
            ' character past '='.
            If j = "=" Then k = i + 3
            If j = "(" Then
                StResult(3) = Mid(myText, k, i + 1 - k)
                k = i + 2
            End If
            If j = ")" Then
                StResult(4) = Mid(myText, k, i + 1 - k)
            End If

        Next i
        ' Splits the source number at its first point, and StResult(6) keeps the point: "13.25"
        ' gives "13" and ".25", which Val later reads as 0.25.
        If StResult(1).IndexOf(".") >= 0 Then
            StResult(5) = StResult(1).Substring(0, StResult(1).IndexOf("."))
            StResult(6) = StResult(1).Substring(StResult(1).IndexOf("."), Len(StResult(1)) - StResult(1).IndexOf("."))
        Else
            StResult(5) = StResult(1)
            StResult(6) = ""
        End If
    End Sub

    ''' <summary>
    ''' Left-pads mytext2 with zeros to the length of mytext1 so that digit columns line up, and
    ''' leaves a longer or equal mytext2 unchanged; ("13", "1") gives "01".
    ''' </summary>
    Private Sub RovnoDlina(ByVal mytext1 As String, ByRef mytext2 As String)
        If Len(mytext2) < Len(mytext1) Then
            For i As Integer = 1 To Math.Abs(Len(mytext1) - Len(mytext2))
                mytext2 = "0" + mytext2
            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws the repeated-division tableau that converts the integer st1 to base st2. Each step
    ''' writes the dividend, the divisor in a corner, the largest multiple of the divisor not above
    ''' it, and the remainder. It then steps right and down one row, with the quotient as the next
    ''' dividend, until the dividend falls below the divisor.
    ''' </summary>
    Private Sub Reshenie1(ByVal st1 As String, ByVal st2 As String, ByRef x As Integer, ByRef y As Integer)
        Dim a As Double = 0
        Dim b As Double = 0
        Dim c As Double = 0
        Dim d As SizeF
        Dim e As SizeF
        Dim myTextA, myTextC As String
        myTextA = ""
        myTextC = ""
        Dim f As SizeF
        Dim f2 As SizeF
        Dim xtr1 As Integer = 10
        Dim ytr1 As Integer
        Dim xstart As Integer
        Dim xtr_end1 As Integer
        Dim ytr_end2 As Integer
        a = Val(st1)
        b = Val(st2)
        xstart = x
        ytr1 = y + 100
        ' The arrowhead sits at the starting column, and the closing arrow drawn after the loop
        ' ends at its base through xstart and ytr1.
        g.DrawLine(myPenB, x, y + 100, x, y + 70)
        g.DrawLine(myPenB, x, y + 70, x - 10, y + 90)
        g.DrawLine(myPenB, x, y + 70, x + 10, y + 90)
        Do While (a >= b)
            Dim i As Integer = 0
            d = g.MeasureString(a.ToString, myFont1)
            e = g.MeasureString(b.ToString, myFont1)
            ' This is the width of one character in the measured dividend; digits are placed at
            ' this fixed pitch so that rows of different lengths stay in columns.
            f.Width = d.Width \ Len(a.ToString)

            myTextA = a.ToString
            For i = 0 To Len(myTextA) - 1
                g.DrawString(myTextA.Substring(i, 1), myFont1, myBrush(0), x + i * f.Width, y)
            Next
            g.DrawLine(myPen, x + d.Width + xtr1, y, x + d.Width + xtr1, y + d.Height)
            g.DrawLine(myPen, x + d.Width + xtr1, y + d.Height, x + d.Width + e.Width + xtr1, y + d.Height)
            ' The divisor text is read from StResult(4), which every call also passes as st2.
            g.DrawString(StResult(4), myFont1, myBrush(0), x + d.Width + xtr1, y)
            ' This is the largest multiple of b not above a, using truncating integer division; a
            ' = 13 and b = 2 give 12.
            c = (a \ b) * b
            myTextC = c.ToString
            RovnoDlina(a.ToString, myTextC)
            Dim proverka As Boolean = False
            For i = 0 To Len(myTextC) - 1
                If myTextC.Substring(i, 1) <> "0" Then proverka = True
                ' Leading zeros from the padding are drawn in white so that they hold their column
                ' but stay invisible; the last digit always shows, so a zero result still prints
                ' 0.
                If myTextC.Substring(i, 1) = "0" And i < Len(myTextC) - 1 And proverka = False Then
                    g.DrawString(myTextC.Substring(i, 1), myFont1, myBrush(7), x + i * f.Width, y + d.Height)
                Else
                    g.DrawString(myTextC.Substring(i, 1), myFont1, myBrush(0), x + i * f.Width, y + d.Height)
                End If
            Next
            g.DrawLine(myPen, x, y + 2 * d.Height, x + d.Width, y + 2 * d.Height)

            ' The remainder row is drawn in blue; for a = 13 and b = 2 it is 1, padded to "01"
            ' with the 0 hidden.
            c = a Mod b
            myTextC = c.ToString
            f2 = g.MeasureString(c.ToString, myFont1)
            RovnoDlina(a.ToString, myTextC)
            proverka = False
            For i = 0 To Len(myTextC) - 1
                If myTextC.Substring(i, 1) <> "0" Then proverka = True
                If myTextC.Substring(i, 1) = "0" And i < Len(myTextC) - 1 And proverka = False Then
                    g.DrawString(myTextC.Substring(i, 1), myFont1, myBrush(7), x + i * f.Width, y + 2 * d.Height)
                Else
                    g.DrawString(myTextC.Substring(i, 1), myFont1, myBrush(1), x + i * f.Width, y + 2 * d.Height)
                End If
            Next

            ' After the For loop, i equals the padded length, so (i - Len(c)) * f.Width is the x
            ' offset of the remainder's first visible digit, which the gray ellipse circles.
            g.DrawEllipse(myPenR, x + (i - Len(c.ToString)) * f.Width - 2, y + 2 * d.Height + 2, f2.Width + 5, d.Height - 7)
            ' A remainder of 10 or more is also written in green as its single-symbol digit from
            ' main.Cifra.
            If c > 9 Then g.DrawString(main.Cifra(c), myFont1, myBrush(4), x + (i - Len(c.ToString)) * f.Width - 2, y + 2 * d.Height + 20)
            ' This is the point below the latest remainder; after the loop it is where the closing
            ' arrow starts.
            xtr_end1 = (x + (i - Len(c.ToString)) * f.Width - 2)
            ytr_end2 = y + 2 * d.Height + 2 + 50
            ' The quotient becomes the next dividend, x moves past the corner and y moves down one
            ' row, which gives the staircase.
            a = a \ b
            x = CInt(x + d.Width + xtr1)
            y = CInt(y + d.Height)

        Loop
        ' Arrow from the last remainder back to the start, where the arrowhead points up. For 13
        ' to base 2 the remainders 1, 0, 1 and final quotient 1 read upward as 1101.
        ' With no division step (x never moved) there is no remainder to draw it from.
        If x <> xstart Then
            g.DrawLine(myPenB, xtr_end1, ytr_end2, xstart, ytr1)
            g.DrawLine(myPenB, xtr_end1, ytr_end2, xtr_end1 + 30, ytr_end2)
            g.DrawLine(myPenB, xtr_end1 + 30, ytr_end2, xtr_end1 + 50, ytr_end2 - 40)
        End If
        ' The final quotient, left below the last divisor, is the leading digit of the result.
        g.DrawString(a.ToString, myFont1, myBrush(1), x, y)
        If a > 9 Then g.DrawString(main.Cifra(a), myFont1, myBrush(4), x + 20, y + d.Height - 10)
    End Sub
    ''' <summary>
    ''' Draws the repeated-multiplication tableau for a decimal fraction st1 and base st2. Each step
    ''' multiplies the fraction by the base and circles the integer part as the next digit. The
    ''' fractional remainder is kept for the following row, and the loop stops after main.Tochnost
    ''' steps or once the remainder is exactly 0.
    ''' </summary>
    Private Sub Reshenie2(ByVal st1 As String, ByVal st2 As String, ByRef x As Integer, ByRef y As Integer)
        Dim a As Double = 0
        Dim b As Double = 0
        Dim c As Double = 0
        Dim d As SizeF
        Dim e As Double = 0
        Dim myTextA, myTextB, myTextC As String
        myTextA = ""
        myTextB = ""
        myTextC = ""
        Dim xtr1 As Integer = 10
        Dim i As Integer = 0
        Dim proverka As Boolean = False
        Dim f As SizeF
        Dim f2 As SizeF
        Dim max_Len As Integer = 0
        Dim d2 As Double
        a = Val(st1)
        b = Val(st2)
        Dim shag As Integer = 0
        f = g.MeasureString(a.ToString, myFont1)
        f2 = g.MeasureString(b.ToString, myFont1)
        Dim f3 As SizeF
        f3.Width = f.Width \ Len(a.ToString)
        myTextA = a.ToString
        ' max_Len is the length of the first fraction's text, 3 for "0.5", and max_Len - 2 is its
        ' number of digits after the point, which fixes the width of every product row.
        max_Len = Len(myTextA)
        For i = 0 To Len(myTextA) - 1
            g.DrawString(myTextA.Substring(i, 1), myFont1, myBrush(0), x + i * f3.Width, y)
        Next
        Do Until proverka
            myTextB = b.ToString
            ' Pads the base to the length of the current fraction while that fits the first row's
            ' width, and otherwise to the previous product text.
            If Len(a.ToString) <= max_Len Then
                RovnoDlina(a.ToString, myTextB)
            Else
                RovnoDlina(myTextC, myTextB)
            End If
            proverka = False
            For i = 0 To Len(myTextB) - 1
                If myTextB.Substring(i, 1) <> "0" Then proverka = True
                If myTextB.Substring(i, 1) = "0" And i < Len(myTextB) - 1 And proverka = False Then
                    g.DrawString(myTextB.Substring(i, 1), myFont1, myBrush(7), x + i * f3.Width, y + f.Height)
                Else
                    g.DrawString(myTextB.Substring(i, 1), myFont1, myBrush(0), x + i * f3.Width, y + f.Height)
                End If
            Next
            ' The red lines separate the two leading columns ("0" and the point) and underline the
            ' product; the blue segment left of the rows builds the downward arrow finished after
            ' the loop.
            g.DrawLine(myPen, x + 2 * f3.Width, y + 0 * f.Height, x + 2 * f3.Width, y + 3 * f.Height)
            g.DrawLine(myPen, x, y + 2 * f.Height, x + f.Width, y + 2 * f.Height)
            g.DrawLine(myPenB, x - 4 * f3.Width, y + 1 * f.Height, x - 4 * f3.Width, y + 3 * f.Height)

            ' c is the integer digit produced by this step, and a keeps only the fraction for the
            ' next step.
            c = Math.Truncate(a * b)
            ' For 0.5 in base 2, max_Len = 3, so e = 0.5 * 10 * 2 = 10.
            e = a * 10 ^ (max_Len - 2) * b 'Отсекаем лишние нули символом вначале, а остатки после запятой мешают
            a = (a * b) - (Math.Truncate(a * b))

            d2 = Math.Round(e)
            ' Only the last max_Len - 2 digits belong to the fraction: 10 gives "0", drawn as "
            ' .0", while c = 1 is drawn in blue to the left.
            myTextC = Microsoft.VisualBasic.Strings.Right(d2.ToString, max_Len - 2)
            If Len(myTextC) < max_Len - 2 Then
                For i = 1 To max_Len - 2 - Len(myTextC)
                    myTextC = "0" + myTextC
                Next
            End If
            ' The leading space fills the column of the integer digit, so the point sits under the
            ' multiplicand's point.
            myTextC = " ." + myTextC
            proverka = False
            For i = 0 To Len(myTextC) - 1
                If myTextC.Substring(i, 1) <> "0" Then proverka = True
                If myTextC.Substring(i, 1) = "0" And i < Len(myTextC) - 1 And proverka = False Then
                    g.DrawString(myTextC.Substring(i, 1), myFont1, myBrush(7), x + i * f3.Width, y + 2 * f.Height)
                Else
                    g.DrawString(myTextC.Substring(i, 1), myFont1, myBrush(0), x + i * f3.Width, y + 2 * f.Height)
                End If
            Next
            myTextA = c.ToString
            For i = 0 To Len(myTextA) - 1
                ' The digits of c are right-aligned to end in column 0 and grow leftwards for
                ' multi-digit values.
                g.DrawString(myTextA.Substring(i, 1), myFont1, myBrush(1), x - (Len(myTextA) - 1 - i) * f3.Width, y + 2 * f.Height)
            Next
            d = g.MeasureString(c.ToString, myFont1)
            g.DrawEllipse(myPenR, x - (Len(c.ToString) \ 2) * f3.Width - 4, y + 2 * f.Height, d.Width + 7, d.Height)
            If c > 9 Then g.DrawString(main.Cifra(CInt(c)), myFont1, myBrush(4), x - 3 * f3.Width, y + 2 * f.Height + 10)
            y = CInt(y + 2 * f.Height)
            shag = shag + 1
            ' proverka also serves as a digit flag inside the body, so the loop condition has to
            ' be set here, last, before Loop tests it again.
            proverka = shag >= main.Tochnost Or a = 0
        Loop
        ' The arrowhead at the bottom of the blue line points down, since the circled digits are
        ' read from top to bottom.
        g.DrawLine(myPenB, x - 4 * f3.Width, y + 1 * f.Height, x - 5 * f3.Width, y)
        g.DrawLine(myPenB, x - 4 * f3.Width, y + 1 * f.Height, x - 3 * f3.Width, y)

    End Sub

    ''' <summary>
    ''' Draws the expanded positional form of st in base osnovanie as "digit x base^power" terms
    ''' joined by '+', followed by the decimal sum with the subscript 10. It then stores the decimal
    ''' integer and fraction in StResult(5) and StResult(6) for the later steps.
    ''' </summary>
    Private Sub Reshenie3(ByVal st As String, ByVal osnovanie As Integer, ByRef x As Integer, ByRef y As Integer, ByRef StResult() As String)
        'st - Тут обрабатыаем часть в скобках (часть числа в любой сис счисления)

        Dim znachenieCifri As Integer
        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim d2 As Integer
        Dim d, bd As SizeF
        Dim c As Double = 0
        Dim myTextA As String = ""
        Dim myTextB As String = ""
        Dim myTextC As String
        Dim len_st As Integer
        Dim f As SizeF

        f = g.MeasureString(StResult(1), myFont1)
        f.Width = f.Width \ Len(StResult(1))
        ' len_st counts the integer digits and the point is removed from myTextA, so fraction
        ' digits get negative powers; "101.1" in base 2 gives powers 2, 1, 0, -1 and the sum 4 + 0
        ' + 1 + 0.5 = 5.5.
        If st.IndexOf(".") > 0 Then
            len_st = st.IndexOf(".")
            myTextA = Mid(st, 1, len_st) + Mid(st, len_st + 2)
        Else
            len_st = Len(st)
            myTextA = st
        End If

        For j = 1 To Len(myTextA)
            ' Определяем значение цифры в десятичной системе counting systems
            myTextB = Mid(myTextA, j, 1)
            d2 = 0
            ' A digit's value is the index d2 whose main.Cifra symbol matches it, ignoring case.
            Do While d2 < osnovanie
                ' osnovanie - числовская основа системы, на которой 
                ' расчитываем цифру из полученной строки 
                If myTextB.ToUpper = main.Cifra(d2) Then
                    znachenieCifri = d2
                End If
                d2 = d2 + 1
            Loop
            c = c + osnovanie ^ (len_st - j) * znachenieCifri
            If j = 1 Then
                bd = g.MeasureString(st, myFont1)
                g.DrawString(st, myFont1, myBrush(0), x, y)
                g.DrawString(osnovanie.ToString, myFont2, myBrush(2), x + bd.Width - 8, y + 12)
                g.DrawString("=", myFont1, myBrush(0), x + Len(st) * f.Width + 5, y)
                ' After the header, x moves one character pitch for each character of the source,
                ' its base and the '='.
                x = CInt(x + f.Width * Len(st + osnovanie.ToString + "="))
            End If
            g.DrawString(znachenieCifri.ToString, myFont3, myBrush(0), x, y - 3)
            If j > 1 Then
                g.DrawString("+", myFont1, myBrush(0), x - 2 * f.Width, y)
            End If
            g.DrawString(" x ", myFont2, myBrush(2), x + Len(znachenieCifri.ToString) * f.Width + 6, y + 2)
            g.DrawString(osnovanie.ToString, myFont1, myBrush(1), x + (Len(znachenieCifri.ToString) + 2) * f.Width, y)
            g.DrawString((len_st - j).ToString, myFont2, myBrush(2), x + (Len(znachenieCifri.ToString) + 2 + Len(osnovanie.ToString)) * f.Width, y - 5)
            ' Moves past this term: its digit, the " x " with spacing (4 pitches), the base and
            ' the power.
            x = CInt(x + (Len(znachenieCifri.ToString) + 4 + Len(osnovanie.ToString) + Len((len_st - j).ToString)) * f.Width)

            If j = Len(myTextA) Then
                x = CInt(x - 4 * f.Width) 'определяем координату старта для последнего знака
                ' В myTextC находим выражение для последнего знака, необходимое для перевода числа в 10-чную систему счисления
                myTextC = " = " + Replace(c.ToString, ",", ".")
                ' Replace shows the sum with a point where the culture writes a comma; each
                ' character goes at the running measured width less 2.5 per index, the same
                ' tightening ShowOtvet uses.
                For i = 0 To myTextC.Length - 1
                    'c.ToString in decimal counting systems 
                    bd = g.MeasureString(myTextC.Substring(i, 1), myFont1)
                    g.DrawString(myTextC.Substring(i, 1), myFont1, myBrush(0), x + d.Width - 2.5 * i + 20, y)
                    d.Width = d.Width + bd.Width
                Next
                g.DrawString("10", myFont2, myBrush(2), x + d.Width - 2.5 * i + 20, y + 12)
            End If
        Next
        StResult(5) = Fix(c).ToString
        ' Mid from position 3 drops the "0" and the separator, keeping up to 99 fraction digits; a
        ' whole value formats as "0", so the slot becomes "." alone, which the paint handler tests
        ' for.
        StResult(6) = "." + Mid((c - Fix(c)).ToString("0." & StrDup(99, "#")), 3)

    End Sub
    ''' <summary>
    ''' Draws the result string on one line. Characters outside the brackets and before '(' use the
    ''' large font, characters inside [] or () become small blue subscripts 10 pixels lower, '=' is
    ''' red, and the delimiters are not drawn.
    ''' </summary>
    Private Sub ShowOtvet(ByVal st As String, ByRef x As Integer, ByRef y As Integer)
        ' st - выражение которое нужно разбирать с основанием счисл основание в скобках
        Dim posCloseBracket As Integer = 0
        Dim posOpenBracket As Integer

        Dim posOpenParen As Integer = 0
        Dim posCloseParen As Integer = 0
        posOpenBracket = 0
        Dim posEquals As Integer = 0

        Dim bd, myd As SizeF

        ' Each delimiter keeps the position of its last occurrence.
        For i As Integer = 0 To st.Length - 1
            If st.Substring(i, 1) = "[" Then posOpenBracket = i
            If st.Substring(i, 1) = "]" Then posCloseBracket = i
            If st.Substring(i, 1) = "(" Then posOpenParen = i
            If st.Substring(i, 1) = ")" Then posCloseParen = i
            If st.Substring(i, 1) = "=" Then posEquals = i
        Next
        For i As Integer = 0 To st.Length - 1 Step 1
            bd = g.MeasureString(st.Substring(i, 1), myFont1)
            If i <> posEquals Then
                If i < posOpenParen And (i < posOpenBracket Or i > posCloseBracket) Then
                    ' x advances by the summed measured widths less 2.5 per character index, which
                    ' tightens the padding MeasureString adds; subscripts add only half their
                    ' width.
                    g.DrawString(st.Substring(i, 1), myFont1, myBrush(0), x + myd.Width - 2.5 * i + 20, y)
                    myd.Width = myd.Width + bd.Width
                End If

                If i > posOpenParen And i < posCloseParen Or i > posOpenBracket And i < posCloseBracket Then
                    g.DrawString(st.Substring(i, 1), myFont2, myBrush(1), x + myd.Width - 2.5 * (i - 1) + 20, y + 10)
                    myd.Width = myd.Width + bd.Width / 2
                End If
            Else
                g.DrawString(st.Substring(i, 1), myFont1, myBrush(2), x + myd.Width - 2.5 * i + 20, y)
                myd.Width = myd.Width + bd.Width
            End If
        Next

    End Sub

End Class
