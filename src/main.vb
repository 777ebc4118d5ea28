''' <summary>
''' Converts a number typed in one base from 2 to 36 into the bases ticked as targets, shows each
''' result as a row in ListBox1, and shows the register bit pattern of a whole decimal number. Input
''' arrives by keyboard or by the generated digit buttons, and KeyPress and TextChanged check it
''' against the source base from getOsnovanieRavno. On Button1, a non-decimal source first goes
''' through KanonicVid to a decimal string. PerevodDesChisla then splits that string into a whole
''' Long and a fractional Double and builds digits with Perevod and PerevodDrobi. The shared fields
''' result and resultDrobi carry each answer to AddToList, so each conversion must be listed before
''' the next one overwrites them.
''' </summary>
Public Class main
    ''' <summary>
    ''' Holds TextBox1's text taken at Button1 click, with a "0" put in front when the text starts
    ''' with a point.
    ''' </summary>
    Private Chislo As String = "" 'число
    ''' <summary>
    ''' Read from NUpDTochnost on each click. PerevodDesChisla passes Tochnost - 1 to PerevodDrobi,
    ''' which stops once its count exceeds that limit, so a fraction gets at most Tochnost digits
    ''' and always at least one.
    ''' </summary>
    Public Tochnost As Integer 'точность
    ''' <summary>
    ''' Indexes 0 to 36. main_Load fills 0 to 35 with the digits of base 36.
    ''' </summary>
    Public Cifra(36) As String 'цифры
    ''' <summary>
    ''' Shared output. PerevodNeDesChisla leaves the decimal string here, fraction included, and
    ''' PerevodDesChisla leaves the whole-part digits in the target base. Button1 feeds the first
    ''' into the second.
    ''' </summary>
    Private result As String 'результат
    ''' <summary>
    ''' Fractional digits with a leading ".", or empty. It is always empty after PerevodNeDesChisla
    ''' because KanonicVid already puts the fraction into result.
    ''' </summary>
    Private resultDrobi As String 'результат дробной части
    ''' <summary>
    ''' Target base written by PerevodDesChisla. PerevodNeDesChisla writes the source base into it.
    ''' Several functions declare a parameter with the same name, which hides this field inside
    ''' them.
    ''' </summary>
    Private osnovanie As Integer ' системы счисления которую нужно найти
    ''' <summary>
    ''' Source base, refreshed from getOsnovanieRavno by Button1, KeyPress and TextChanged. It
    ''' labels the left side of each list row.
    ''' </summary>
    Private osnovanieDano As Integer ' данная система счисления
    ''' <summary>
    ''' Text of the row that was double-clicked, stored just before the reshenie dialog opens.
    ''' </summary>
    Public rFormatString As String

    ''' <summary>
    ''' The trailing separator lets a file name be appended directly, as ListBox1_DrawItem does.
    ''' </summary>
    Dim AppPathForImage As String = IO.Path.Combine(Application.StartupPath, "img") & IO.Path.DirectorySeparatorChar

    'событие запуска формы
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        For i = 0 To 35
            ' Chr(55 + i) maps 10 to "A" and 35 to "Z". Cifra(36) is left unset, and each search
            ' loop stops below the base, which is at most 36.
            If i < 10 Then Cifra(i) = Convert.ToString(i) Else Cifra(i) = Chr(55 + i)
        Next
        ' Runs after Cifra is filled because btload takes the button captions from it. Only digits
        ' 0 to 9 start enabled.
        btload(10) 'загрузка кнопок меню
    End Sub

    '**************************************************************
    '*** проверка на наличие цифры в указанной системе счисления **
    '**************************************************************
    Private Function ProverkaChisla(ByVal x As String, ByVal osnovanie As Integer) As Boolean
        ' Counts the characters that are digits below the base or a point. The text is valid when
        ' that count reaches its length. Example: "1A.2" gives 4 of 4 in base 16, but in base 10
        ' the "A" fails and 3 < 4 gives False. An empty string gives 0 of 0, which is valid.
        Dim PravilnoeChislo As Boolean = True
        Dim nomDigit As Integer = 0
        Dim k As Integer = 0
        Dim str As String = ""
        ' Only text with exactly one point or no point is checked. Two or more points return False
        ' straight away.
        If isDrobDigits(x) Or x.IndexOf(".") < 0 Then
            For i = 1 To Len(x)
                str = Mid(x, i, 1)
                ' A point counts as valid so that it does not lower the count.
                If str = "." Then nomDigit += 1
                k = 0
                Do While (k < osnovanie)
                    ' ToUpper makes lower-case letters match. The Cifra entries are distinct, so
                    ' each character adds at most 1.
                    If str.ToUpper = Cifra(k) Then
                        nomDigit += 1
                    End If
                    k += 1
                Loop
            Next
            If nomDigit < Len(x) Then PravilnoeChislo = False
            Return PravilnoeChislo
        Else
            Return False
        End If
    End Function

    '*****************************************************************
    '*** проверка на сущестсвование  одной цифры  в ввведеном числе *
    '*****************************************************************
    Private Function ProverkaCifri(ByVal x As String, ByVal osnovanie As Integer) As Boolean
        ' Tests one keystroke, passed as a string, against the digits below the base, ignoring
        ' case.
        Dim dannayaCifra As Boolean = False
        Dim k As Integer = 0
        Do While (k < osnovanie)
            If x.ToUpper = Cifra(k) Then
                dannayaCifra = True
            End If
            k += 1
        Loop
        Return dannayaCifra
    End Function

    '***********************************************************************
    '*** Непосредственные расчеты переводы числа в другую систему счисления
    '***********************************************************************
    Private Function Perevod(ByVal x As Long, ByVal osnovanie As Integer) As String
        ' Builds digits by repeated division, putting each remainder in front. Example: 11 in base
        ' 2 gives remainders 1, 1, 0, 1, so the result is "1011". A zero input returns "", so a
        ' zero whole part shows no digits. The callers pass values that are not negative.
        Dim ost As Integer
        Dim st As String
        st = ""
        Do While (x <> 0)
            ost = (x Mod osnovanie)
            st = Cifra(ost) + st
            x = x \ osnovanie
        Loop
        Return st
    End Function

    ''' <summary>
    ''' Builds the fraction by repeated multiplication, where each whole part is the next digit.
    ''' Example: 0.625 in base 2 gives 1.25, then 0.5, then 1.0, so the digits are 1, 0, 1 and the
    ''' result is ".101".
    ''' </summary>
    Private Function PerevodDrobi(ByVal x As Double, ByVal osnovanie As Integer, ByVal Tochnost As Integer) As String
        Dim z As Integer
        Dim st As String
        Dim i As Integer
        Dim flag As Boolean
        st = ""
        i = 0
        flag = 0
        While flag = 0
            ' Math.Truncate returns a Double, which is narrowed to Integer here. It lies between 0
            ' and base - 1 because x stays below 1.
            z = Math.Truncate(x * osnovanie)
            st = st + Cifra(z)
            x = x * osnovanie - z
            i = i + 1

            ' Stops after Tochnost + 1 digits, counted against the limit passed in, or as soon as
            ' the remainder becomes exactly 0.
            flag = (i > Tochnost Or x = 0)
        End While
        ' A whole number yields the single digit "0". It is dropped so the row shows no ".0".
        If st <> "0" Then st = "." + st Else st = ""
        Return st
    End Function
    '***************************************************************************
    '*** Перевод числа одной системы счисления в другую систему счисления *****
    '***************************************************************************

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Reads the base again at click time because the user may have changed it since the last
        ' keystroke.
        osnovanieDano = getOsnovanieRavno() ' - получение числа данной системы счисления в которой введено число
        Chislo = TextBox1.Text

        Tochnost = Convert.ToInt32(NUpDTochnost.Value)

        ' ".5" becomes "0.5". KanonicVid looks for a point only after position 0, and
        ' PerevodDesChisla splits at the point, so both need a digit in front of it.
        If Chislo.IndexOf(".") = 0 Then Chislo = "0" & Chislo

        ' Every target but Dec divides the whole part out as a Long, so a number past that range is
        ' refused for them.
        If Val(KanonicVid(Chislo, osnovanieDano)) >= Long.MaxValue And (CheckBoxBin.Checked Or CheckBoxOct.Checked Or CheckBoxHex.Checked Or CheckBoxProisvol.Checked) Then
            MsgBox("Ошибка! Число слишком велико для перевода")
            Exit Sub
        End If

        ' если установлен переключетель Dec
        If RadioButtonDec.Checked And Not (CheckBoxOsnRavno.Checked) Then PerevodDesChisla(Chislo, "all", "all")

        ' если установлен переключетель Bin, Oct или Hex
        If RadioButtonBin.Checked Or RadioButtonOct.Checked Or RadioButtonHex.Checked Or CheckBoxOsnRavno.Checked Then

            If CheckBoxDec.Checked Then 'если выбран Dec
                ' Gives result the decimal string and adds no row of its own, so the row below
                ' keeps the user's number and source base.
                PerevodNeDesChisla(Chislo, "no") 'перевод числа в канонические вид
                AddToList(osnovanieDano, Chislo, "10", result, resultDrobi) 'выведение результата на ListBox
            End If

            If CheckBoxBin.Checked Then 'если выбран Bin
                PerevodNeDesChisla(Chislo, "no")  'перевод числа в канонические вид
                ' Each target block calls PerevodNeDesChisla again because the previous block
                ' replaced result with digits in another base. Example: "1F.8" in base 16 gives
                ' "31.5", then "11111" and ".1", and the row reads "1F.8[16]  = 11111.1(2)".
                PerevodDesChisla(result, "bin", "no") 'Перевод канонической формы числа в десичный вид в дальнейшем игра с десятичным числом
                AddToList(osnovanieDano, Chislo, "2", result, resultDrobi) 'выведение результата на ListBox
            End If

            If CheckBoxOct.Checked Then 'если выбран Oct
                PerevodNeDesChisla(Chislo, "no")
                PerevodDesChisla(result, "oct", "no")
                AddToList(osnovanieDano, Chislo, "8", result, resultDrobi)
            End If

            If CheckBoxHex.Checked Then 'если выбран Hex
                PerevodNeDesChisla(Chislo, "no")
                PerevodDesChisla(result, "hex", "no")
                AddToList(osnovanieDano, Chislo, "16", result, resultDrobi)
            End If

            If CheckBoxProisvol.Checked Then
                PerevodNeDesChisla(Chislo, "no")
                PerevodDesChisla(result, "random", "no")
                ' The custom target base from NUpDNaiti is also the one PerevodDesChisla used.
                AddToList(osnovanieDano, Chislo, NUpDNaiti.Value.ToString(), result, resultDrobi)
            End If
        End If
    End Sub

    '****************************************************
    '*** обработка нажатых клавиш в Textbox **************
    '****************************************************
    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        osnovanieDano = getOsnovanieRavno() ' - получение числа данной системы счисления в которой введено число
        ' A key that is not a digit in the source base is replaced with an empty character, unless
        ' it is a point or Backspace. Repeated points pass here and are caught by TextChanged.
        If Not (ProverkaCifri(e.KeyChar, osnovanieDano)) Then
            If (e.KeyChar <> "." And e.KeyChar <> vbBack) Then
                e.KeyChar = ""
            End If
        End If
        If e.KeyChar <> "" Then
            ' Upper case keeps the text in step with the Cifra letters used by the checks.
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    
    '****************************************************
    '*** обрабатываем вводимое число ******************************************
    '*** проверять число на те цифры которые всуществуют в данной знач. *******
    '*** включает валидатор проверка на реальность числа и его вида ***********
    '****************************************************

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        osnovanieDano = getOsnovanieRavno() ' - получение числа данной системы счисления в которой введено число
        ' The whole text is checked, including text added by the digit and point buttons. On
        ' failure the last character is removed. Setting Text raises this event again, which
        ' checks the shortened text.
        If Not (ProverkaChisla(TextBox1.Text, osnovanieDano)) Then
            MsgBox("Ошибка! Цифра не существует в указанной системе счисления")
            TextBox1.Text = Mid(TextBox1.Text, 1, Len(TextBox1.Text) - 1)
            TextBox1.Select(Len(TextBox1.Text), 0)

        ElseIf isDrobDigits(TextBox1.Text) Then
            ' The precision selector only matters when the number has a fraction.
            NUpDTochnost.Enabled = True
        Else
            NUpDTochnost.Enabled = False
        End If
        ' Updates the register panel for the new text.
        GrupBoxBytes_Enb()
    End Sub

    '****************************************************
    '*** рисование ListBox и выделение необходимых символов
    '****************************************************
    Private Sub ListBox1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        'Создадим шрифт
        Static myFont As Font = New Font("Tahoma", 11)
        ' Static locals are created on the first draw and reused for every later row.
        Static myFont_sub As Font = New Font("Tahoma", 8)
        e.DrawBackground()
        ' Index is -1 when there is no row to draw, for example in an empty list.
        If e.Index < 0 Then Exit Sub

        ' Only the first three brushes are used: black for digits, blue for bases, red for "=".
        Dim myColorList() As Brush = {Brushes.Black, Brushes.Blue, Brushes.Red, Brushes.Pink, Brushes.Green, Brushes.Brown, Brushes.Orange}

        'рисование изображение редактирования
        Dim img As Image
        ' Finds the markers that AddToList writes. Each appears once per row, so the last position
        ' found is the only one.
        Dim posOpenBracket As Integer = 0, posCloseBracket As Integer = 0, posOpenParen As Integer = 0, posCloseParen As Integer = 0, posEquals As Integer = 0
        Dim size, size2 As New SizeF

        For k = 0 To ListBox1.Items(e.Index).ToString.Length - 1
            If (ListBox1.Items(e.Index).ToString.Substring(k, 1) = "[") Then
                posOpenBracket = k
            End If
            If (ListBox1.Items(e.Index).ToString.Substring(k, 1) = "]") Then
                posCloseBracket = k
            End If
            If (ListBox1.Items(e.Index).ToString.Substring(k, 1) = "(") Then
                posOpenParen = k
            End If
            If (ListBox1.Items(e.Index).ToString.Substring(k, 1) = ")") Then
                posCloseParen = k
            End If
            If (ListBox1.Items(e.Index).ToString.Substring(k, 1) = "=") Then
                posEquals = k
            End If
        Next
        For k = 0 To ListBox1.Items(e.Index).ToString.Length - 1


            size = e.Graphics.MeasureString(ListBox1.Items(e.Index).ToString.Substring(k, 1), myFont)
            'основное число
            If k <> posEquals Then
                ' Characters before "(" and outside the brackets are the two numbers, drawn large.
                ' The bracket and parenthesis characters match neither test, so they are never
                ' drawn.
                If (k < posOpenParen And (k < posOpenBracket Or k > posCloseBracket)) Then
                    ' Each character is shifted 2.5 px further left per index, so characters sit
                    ' closer than their measured widths. The 20 px leave room for the 16 px icon
                    ' drawn at X + 2.
                    e.Graphics.DrawString(ListBox1.Items(e.Index).ToString.Substring(k, 1), myFont, myColorList(0), e.Bounds.X + size2.Width - 2.5 * (k) + 20, e.Bounds.Y)
                    size2.Width = size2.Width + size.Width

                End If
                ' And binds tighter than Or, so this is true inside either the brackets or the
                ' parentheses. Those bases are drawn small and 10 px lower, like subscripts, and
                ' advance half a measured width.
                If ((k > posOpenParen And k < posCloseParen) Or k > (posOpenBracket) And k < posCloseBracket) Then
                    e.Graphics.DrawString(ListBox1.Items(e.Index).ToString.Substring(k, 1), myFont_sub, myColorList(1), e.Bounds.X + size2.Width - 2.5 * (k - 1) + 20, e.Bounds.Y + 10)
                    size2.Width = size2.Width + size.Width / 2
                End If
            Else
                ' The "=" sign is drawn in red at full size.
                e.Graphics.DrawString(ListBox1.Items(e.Index).ToString.Substring(k, 1), myFont, myColorList(2), e.Bounds.X + size2.Width - 2.5 * (k) + 20, e.Bounds.Y)
                size2.Width = size2.Width + size.Width
            End If


        Next

        ' The image is read from img next to the executable on every draw and released after it.
        ' Image.FromFile throws if the file is missing.
        img = Image.FromFile(AppPathForImage + "window_edit.png")
        e.Graphics.DrawImage(img, e.Bounds.X + 2, e.Bounds.Y + 4, 16, 16)
        img.Dispose()

        e.DrawFocusRectangle()
    End Sub

    '****************************************************
    '*** событие с вызовом текст-решения
    '****************************************************
    Private Sub ListBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDoubleClick
        ' With no selection SelectedItem is Nothing, which VB compares equal to "", so the dialog,
        ' which has nothing to solve, does not open.
        If ListBox1.SelectedItem <> "" Then
            ' Stored in a public field before the dialog opens.
            rFormatString = ListBox1.Items(ListBox1.SelectedIndex).ToString
            My.Forms.reshenie.ShowDialog()
            ' Disposing the default instance makes My.Forms create a new reshenie on the next
            ' double-click.
            My.Forms.reshenie.Dispose()
        End If
    End Sub

    '****************************************************
    '*** динамическое определение исходной Системы счисления по выбору из меню Равно
    '****************************************************
    Private Function getOsnovanieRavno() As Integer
        ' With no fixed radio button checked and the custom box clear, the function returns its
        ' default of 0.
        If Not (CheckBoxOsnRavno.Checked) Then
            If RadioButtonDec.Checked Then getOsnovanieRavno = 10
            If RadioButtonBin.Checked Then getOsnovanieRavno = 2
            If RadioButtonOct.Checked Then getOsnovanieRavno = 8
            If RadioButtonHex.Checked Then getOsnovanieRavno = 16
        Else
            ' The Decimal value of the numeric selector is narrowed to Integer.
            getOsnovanieRavno = NUpDDano.Value
        End If
    End Function

    ''' <summary>
    ''' The fixed radio group and the custom base selector are switched against each other, so only
    ''' one source of the base is active at a time.
    ''' </summary>
    Private Sub CheckBoxOsnRavno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOsnRavno.CheckedChanged
        If CheckBoxOsnRavno.Checked Then 'если установлен переключетель Выбор по сброс 
            GroupBoxOsDanoFix.Enabled = False ''элементы управления динамического выбора данной исходной системы счисления доступны 
            NUpDDano.Enabled = True
        Else
            GroupBoxOsDanoFix.Enabled = True ''элементы управления динамического выбора данной исходной системы счисления недоступны 
            NUpDDano.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' True only when there is exactly one point, that is when its first and last positions match
    ''' and it exists. Examples: "1.5" gives True, "15" gives False and "1.5." gives False.
    ''' </summary>
    Private Function isDrobDigits(ByVal st As String) As Boolean
        isDrobDigits = False
        If st.IndexOf(".") = st.LastIndexOf(".") And st.IndexOf(".") >= 0 Then
            isDrobDigits = True
        End If
    End Function


    '****************************************************
    '*** Работа с Button'ами цифры *******************************************
    '*** Приведение в зависимости от выбора меню цифр для ввода числа с клавиатуры
    '**** В зависимости от системы счисления устанавливается количество кнопок цифр
    '****************************************************

    Private Sub btload(ByVal osnovanie As Integer)
        ' Lays out all 36 digit buttons in rows of knumber = 6. The first row starts 6 × 35 px
        ' from the right edge of the group, and each row is 25 px lower than the one before.
        Dim i As Integer = 0
        Dim bthw As Integer = 30
        Dim btsmesheniey As Integer = 20
        Dim btsmesheniex As Byte = 5
        Dim btsmesheniey2 As Byte = 5
        Dim knumber As Byte = 6
        Dim max_cifr As Integer = 36
        Dim bt As Button
        Dim bty As Integer
        Dim btx As Integer
        btx = GroupBoxCifra.Width - knumber * (bthw + btsmesheniex)
        bty = 15
        For i = 0 To max_cifr - 1
            bt = New Button()
            ' Every button shares bt_click, which appends its caption.
            GroupBoxCifra.Controls.Add(bt)
            AddHandler bt.Click, AddressOf bt_click 'присвоили событие кнопок готовой функций bt_click
            With bt
                ' btEnabled finds these buttons by the "bt" + index name.
                .Name = "bt" & i.ToString 'имя кнопок цифр в системе счисления
                .Location = New Point(btx, bty) 'координаты
                .Enabled = False
                .Tag = i

                ' The button's location is already set, so this moves btx and bty on for the next
                ' button. Example: after i = 5, 5 mod 6 = 5, so i = 6 starts a new row.
                If (i Mod knumber = (knumber - 1)) Then
                    btx = GroupBoxCifra.Width - knumber * (bthw + btsmesheniex)
                    bty = bty + btsmesheniey + btsmesheniey2
                Else
                    btx = btx + (bthw + btsmesheniex)
                End If
                .Text = Cifra(i)
                .Width = bthw
                .Height = 22
                ' Only digits below osnovanie start enabled. btEnabled later updates them by name.
                If i < osnovanie Then .Enabled = True
            End With
        Next

    End Sub
    '******************************************************************
    '*** Динамически определение активности кнопок цифр, checkbox и numericupdown
    '******************************************************************
    Private Sub btEnabled(sender As Object, e As System.EventArgs) Handles RadioButtonHex.CheckedChanged, RadioButtonOct.CheckedChanged, RadioButtonBin.CheckedChanged, CheckBoxOsnRavno.CheckedChanged, RadioButtonDec.CheckedChanged, NUpDDano.ValueChanged
        'расчет следующей системы счисления чтоьы не доходить до недопустимых систем
        Dim osnovanieRavno As Integer = getOsnovanieRavno()
        ' Text that is not valid in the new base is cleared instead of cut down.
        If Not (ProverkaChisla(TextBox1.Text, osnovanieRavno)) Then
            TextBox1.Text = ""
        End If

        '========== чекбокс выбора цифр=======
        Dim chx As Control
        Dim shet_cifri As Integer = 36
        For Each chx In GroupBoxCifra.Controls
            With chx
                ' Runs i up to 36 to cover every name from "bt0" to "bt35". Only buttons below the
                ' base are enabled.
                For i = 0 To shet_cifri
                    If .Name = "bt" & i.ToString Then
                        If i < osnovanieRavno Then
                            .Enabled = True
                        Else
                            .Enabled = False
                        End If
                    End If
                Next
            End With
        Next

        ' Stops each target check box in GroupBoxEndOs from matching the source base. Tags are
        ' compared as late-bound objects.
        For Each chb As Control In GroupBoxEndOs.Controls
            With chb
                If InStr(.GetType.ToString, "CheckBox") > 0 Then
                    Dim chbx As CheckBox = chb
                    ' Check boxes and radio buttons raise CheckedChanged both when they are set
                    ' and when they are cleared. The cleared one falls into the Else below, which
                    ' enables its target again.
                    If InStr(sender.GetType.ToString, "CheckBox") > 0 Or InStr(sender.GetType.ToString, "Radio") > 0 Then
                        ' The target whose Tag matches the newly checked source is disabled and
                        ' unticked, so a number is never converted to its own base.
                        If .Tag = sender.tag And sender.checked Then
                            .Enabled = False
                            chbx.Checked = False
                        Else
                            .Enabled = True
                        End If
                        ' For a sender whose Tag is empty, the target matching the base now in
                        ' force is blocked when the sender is checked.
                        If sender.tag = "" And sender.checked And .Tag = osnovanieRavno.ToString Then
                            .Enabled = False
                            chbx.Checked = False
                        End If
                        ' When that sender is cleared, getOsnovanieRavno returns the radio-based
                        ' base again, and the target matching it is blocked.
                        If sender.tag = "" And (Not sender.checked) And .Tag = osnovanieRavno.ToString Then
                            Dim osnovanie As Integer = getOsnovanieRavno()
                            Dim chb1 As Control
                            For Each chb1 In GroupBoxEndOs.Controls
                                If InStr(chb1.GetType.ToString, "CheckBox") > 0 Then
                                    Dim chboxx As CheckBox = chb1
                                    If chb1.Tag = osnovanie.ToString Then
                                        chb1.Enabled = False
                                        chboxx.Checked = False
                                    End If
                                End If
                            Next
                        End If
                    Else
                        ' For a sender that is neither a check box nor a radio button, such as
                        ' NUpDDano, only the target matching the current base is blocked and all
                        ' others are enabled.
                        Dim osnovanie As Integer = getOsnovanieRavno()
                        Dim chb1 As Control
                        For Each chb1 In GroupBoxEndOs.Controls
                            If InStr(chb1.GetType.ToString, "CheckBox") > 0 Then
                                Dim chboxx As CheckBox = chb1
                                If chb1.Tag = osnovanie.ToString Then
                                    chb1.Enabled = False
                                    chboxx.Checked = False
                                Else : chb1.Enabled = True

                                End If
                            End If
                        Next
                    End If
                End If


            End With
        Next
        ' Focus goes back to the input so typing can go on after a base change.
        TextBox1.Focus()
        GrupBoxBytes_Enb()
    End Sub
    '******************************************************************
    '*** При вводе цифры функция bt_click 
    '******************************************************************
    Private Sub bt_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Setting Text raises TextChanged, which checks the appended digit.
        TextBox1.Text = TextBox1.Text & sender.text
        TextBox1.Focus()
        ' Moves the caret to the end so that keyboard input follows the button's digit.
        TextBox1.Select(Len(TextBox1.Text), 0)
    End Sub
    '******************************************************************
    '*** Преобразование числа в канонический вид 
    '******************************************************************
    Private Function KanonicVid(ByVal st As String, ByVal osnovanie As Integer) As String
        Dim Chislo As Double : Chislo = 0
        Dim st1 As String
        Dim i As Integer
        Dim k As Integer
        Dim znachenieCifri As Integer = 0
        Dim temp As Integer = 0
        ' Only a point after position 0 is treated as a fraction, which is why Button1 adds a
        ' leading zero.
        If (st.IndexOf(".") > 0) Then
            k = st.IndexOf(".")
            ' The text without the point. k is the count of whole digits, so digit i has weight
            ' base^(k - i): whole digits get powers down to 0 and fraction digits get negative
            ' powers. Example: "101.1" in base 2 has k = 3 and gives 4 + 0 + 1 + 0.5 = 5.5.
            st1 = Mid(st, 1, k) + Mid(st, k + 2)
        Else
            k = Len(st)
            st1 = st
        End If
        For i = 1 To Len(st1)
            'определение значения цифры
            Dim dannayaCifra As String
            dannayaCifra = Mid(st1, i, 1)
            temp = 0
            ' Finds the digit's value by searching Cifra up to the base. The input has already
            ' been checked by ProverkaChisla.
            Do While (temp < osnovanie)
                If dannayaCifra.ToUpper = Cifra(temp) Then
                    znachenieCifri = temp
                End If
                temp += 1
            Loop
            ' Accumulates in a Double, so very long numbers keep only about 15 to 17 significant
            ' digits.
            Chislo = Chislo + (osnovanie ^ (k - i)) * (znachenieCifri)
        Next

        ' Double.ToString follows the current culture and may write a comma as the decimal
        ' separator. It is turned into "." because the rest of the code splits at "." and Val
        ' reads only a dot.
        ' The fixed-point format writes no exponent, which that split would misread.
        KanonicVid = Replace(Chislo.ToString("0." & StrDup(99, "#")), ",", ".", Compare:=Microsoft.VisualBasic.CompareMethod.Binary)

    End Function

    '******************************************************************
    '*** перевод числа из десятичной системы счисления в другую систему счисления
    '******************************************************************
    Private Sub PerevodDesChisla(ByVal Chislo As String,
                              Optional ByVal comp As String = "all",
                              Optional ByVal showinlist As String = "all")

        Dim CheName As String = ""
        Dim OsnName As String = ""
        Dim ChisloPer As Long
        Dim ChisloPerDrobi As Double
        ' Splits the decimal string at its single point: the whole part goes to a Long and the
        ' fraction to a Double. Val of the substring from the point reads ".5" as 0.5.
        If Not (isDrobDigits(Chislo)) Then
            ChisloPer = Val(Chislo)
            ChisloPerDrobi = 0
        Else
            ChisloPer = Val(Chislo.Substring(0, Chislo.IndexOf(".")))
            ChisloPerDrobi = Val(Chislo.Substring(Chislo.IndexOf("."), Len(Chislo) - Chislo.IndexOf(".")))
        End If
        ' A block runs only when its check box is ticked and comp names it or is "all". With
        ' "all", each block lists its row before the next block overwrites result.
        If CheckBoxBin.Checked And (comp = "bin" Or comp = "all") Then
            osnovanie = 2
            result = Perevod(ChisloPer, osnovanie)
            ' Passing Tochnost - 1 gives at most Tochnost fraction digits.
            resultDrobi = PerevodDrobi(ChisloPerDrobi, osnovanie, Tochnost - 1)
            CheName = Convert.ToString(osnovanie)
            ' The row is labelled with the source base, not the base the decimal string is in.
            OsnName = Convert.ToString(osnovanieDano)
            If showinlist = "all" Or showinlist = "bin" Then AddToList(OsnName, Chislo, CheName, result, resultDrobi)
        End If
        If CheckBoxOct.Checked And (comp = "oct" Or comp = "all") Then
            osnovanie = 8
            result = Perevod(ChisloPer, osnovanie)
            resultDrobi = PerevodDrobi(ChisloPerDrobi, osnovanie, Tochnost - 1)
            CheName = Convert.ToString(osnovanie)
            OsnName = Convert.ToString(osnovanieDano)
            If showinlist = "all" Or showinlist = "oct" Then AddToList(OsnName, Chislo, CheName, result, resultDrobi)
        End If
        If CheckBoxHex.Checked And (comp = "hex" Or comp = "all") Then
            osnovanie = 16
            result = Perevod(ChisloPer, osnovanie)
            resultDrobi = PerevodDrobi(ChisloPerDrobi, osnovanie, Tochnost - 1)
            CheName = Convert.ToString(osnovanie)
            OsnName = Convert.ToString(osnovanieDano)
            If showinlist = "all" Or showinlist = "hex" Then AddToList(OsnName, Chislo, CheName, result, resultDrobi)
        End If
        If CheckBoxProisvol.Checked And (comp = "random" Or comp = "all") Then
            ' The Decimal value of the selector is narrowed to Integer.
            osnovanie = NUpDNaiti.Value
            result = Perevod(ChisloPer, osnovanie)
            resultDrobi = PerevodDrobi(ChisloPerDrobi, osnovanie, Tochnost - 1)
            CheName = Convert.ToString(osnovanie)
            OsnName = Convert.ToString(osnovanieDano)
            If showinlist = "all" Or showinlist = "random" Then AddToList(OsnName, Chislo, CheName, result, resultDrobi)
        End If
    End Sub
    '******************************************************************
    '*** перевод числа из системы счисления v-8-16 в десятичную систему счисления 

    '******************************************************************
    Private Sub PerevodNeDesChisla(ByVal Chislo As String, Optional ByVal showinlist As String = "yes")
        Dim CheName As String = ""
        Dim OsnName As String = ""
        ' Writes the source base into the shared field, which later blocks in PerevodDesChisla
        ' overwrite.
        osnovanie = getOsnovanieRavno()
        result = KanonicVid(Chislo, osnovanie)
        resultDrobi = ""
        CheName = "10"
            OsnName = Convert.ToString(osnovanie)
        If showinlist = "yes" Then AddToList(OsnName, Chislo, CheName, result, resultDrobi) 'выведение ответов в форму
    End Sub
    '******************************************************************
    '*** вывод результат в ListBox 
    '******************************************************************
    Private Sub AddToList(ByVal os1 As String, ByVal st1 As String, ByVal os2 As String, ByVal st2_1 As String, Optional ByVal st2_2 As String = "")

        ' Writes rows as "number[source]  = result(target)", for example "1011[2]  = 11(10)".
        ' ListBox1_DrawItem finds the brackets, parentheses and "=" to colour the row.
        ListBox1.Items.Add(st1 & "[" & os1 & "]  = " & st2_1 & st2_2 & "(" & os2 & ")")
    End Sub
    '******************************************************************
    '*** Нажатие кнопки Сброс
    '******************************************************************
    Private Sub ButtonClearChislo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearChislo.Click
        TextBox1.Text = ""
        TextBox1.Focus()
    End Sub
    '******************************************************************
    '*** Нажатие кнопки Точка
    '******************************************************************
    Private Sub ButtonTochka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTochka.Click
        TextBox1.Text = TextBox1.Text & "."
        TextBox1.Focus()
        TextBox1.Select(Len(TextBox1.Text), 0)
    End Sub
    '******************************************************************
    '*** Нажатие кнопки очистить список ListBox
    '******************************************************************
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ListBox1.Items.Clear()
    End Sub
    '******************************************************************
    '*** Нажатие кнопки удаление выбранного значения в ListBox
    '******************************************************************
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Relies on the same comparison of Nothing with "" as the double-click handler, so nothing
        ' is removed when no row is selected.
        If ListBox1.SelectedItem <> "" Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        End If
    End Sub
    '******************************************************************
    '*** Заблокировка и разблокировка групбоксов с информацией представления числа 
    '******************************************************************
    Private Sub GrupBoxBytes_Enb()

        Dim chislo As Double = 0
        ' Register forms are shown only for a whole number typed with the fixed decimal source.
        If RadioButtonDec.Checked Then
            If Not (isDrobDigits(TextBox1.Text)) Then
                GroupBoxBytes.Enabled = True
                ' Val reads empty text as 0, which gives the 1-byte pattern of eight zeros.
                chislo = Val(TextBox1.Text)
                If CheckBoxOtricatelnoe.Checked Then chislo = -chislo
                If chislo >= 0 And chislo <= Byte.MaxValue Then 'RadioButton1byte
                    RadioButton1byte.Enabled = True
                    ' Setting a radio button's Checked raises CheckedChanged when the value
                    ' changes. CheckBoxOtricatelnoe_CheckedChanged then rewrites TextBox2, and it
                    ' does not call this method back for a radio button sender.
                    RadioButton1byte.Checked = True
                    RadioButton2byte.Enabled = True
                    RadioButton4byte.Enabled = True
                    TextBox2.Text = PredstavlenieDecChislaVMemory(chislo, 8)
                End If
                ' And binds tighter than Or, so this covers -32768 to -1 and 256 to 32767.
                ' Example: -5 picks 2 bytes because the 1-byte range here is only 0 to 255.
                If chislo < 0 And chislo >= Short.MinValue Or chislo > Byte.MaxValue And chislo <= Short.MaxValue Then 'radiobutton 2byte
                    GroupBoxBytes.Enabled = True
                    RadioButton1byte.Enabled = False
                    RadioButton1byte.Checked = False
                    RadioButton2byte.Checked = True
                    RadioButton2byte.Enabled = True
                    RadioButton4byte.Checked = False
                    RadioButton4byte.Enabled = True
                    TextBox2.Text = PredstavlenieDecChislaVMemory(chislo, 16)
                End If
                ' The remaining Integer range takes 4 bytes and 32 bits.
                If chislo < Short.MinValue And chislo >= Integer.MinValue Or chislo > Short.MaxValue And chislo <= Integer.MaxValue Then 'radiobutton 4byte
                    GroupBoxBytes.Enabled = True
                    RadioButton1byte.Enabled = False
                    RadioButton1byte.Checked = False
                    RadioButton2byte.Enabled = False
                    RadioButton2byte.Checked = False
                    RadioButton4byte.Enabled = True
                    RadioButton4byte.Checked = True
                    TextBox2.Text = PredstavlenieDecChislaVMemory(chislo, 32)
                End If
                ' Beyond the Integer range, no register size is offered.
                If chislo < Integer.MinValue Or chislo > Integer.MaxValue Then 'overage
                    GroupBoxBytes.Enabled = True
                    RadioButton1byte.Enabled = False
                    RadioButton1byte.Checked = False
                    RadioButton2byte.Enabled = False
                    RadioButton2byte.Checked = False
                    RadioButton4byte.Enabled = False
                    RadioButton4byte.Checked = False
                End If
            Else
                GroupBoxBytes.Enabled = False
                TextBox2.Text = ""
            End If
        Else
            GroupBoxBytes.Enabled = False
            TextBox2.Text = ""
        End If
    End Sub
    '******************************************************************
    '*** Фунция представление десятичного числа в памяти ПК
    '******************************************************************
    Private Function PredstavlenieDecChislaVMemory(ByVal chislo As Long, ByVal N As Integer) As String
        Dim i As Integer
        Dim temp As String
        ' The magnitude in binary, with no leading zeros. Zero gives "", which the padding turns
        ' into all zeros.
        Dim pryamoi_kod As String = Perevod(Math.Abs(chislo), 2) 'прямой код числа
        temp = ""
        ' Pads on the left to N bits. A magnitude longer than N is left as it is.
        For i = 1 To N - Len(pryamoi_kod)
            temp = temp & "0"
        Next
        temp = temp + pryamoi_kod
        PredstavlenieDecChislaVMemory = temp

        'обратный код и дополнительный код
        pryamoi_kod = ""
        ' A negative value takes the two's complement: every bit is flipped, then 1 is added by
        ' converting to decimal and back. Example: -5 with N = 8 gives 00000101, then 11111010,
        ' which is 250, plus 1 is 251, written 11111011.
        If chislo < 0 Then
            For i = 1 To Len(temp)
                If Mid(temp, i, 1) = "0" Then
                    pryamoi_kod = pryamoi_kod & "1"
                Else
                    pryamoi_kod = pryamoi_kod & "0"
                End If
            Next
            pryamoi_kod = Perevod(Val(KanonicVid(pryamoi_kod, 2)) + 1, 2)
            PredstavlenieDecChislaVMemory = pryamoi_kod
        End If


    End Function
    '******************************************************************
    '*** настраиваем число при выборе отрицательное в радиобатоне размер регистров
    '***в соответствии с размером радиобутона изменяется строка результат
    '******************************************************************
    Private Sub CheckBoxOtricatelnoe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxOtricatelnoe.CheckedChanged, RadioButton4byte.CheckedChanged, RadioButton2byte.CheckedChanged, RadioButton1byte.CheckedChanged
        ' Val returns a Double, and it is narrowed into this Long.
        Dim chislo As Long
        ' A value past the Long range has no register form, and TextBox2 stays unchanged.
        If Val(TextBox1.Text) >= Long.MaxValue Then Exit Sub
        ' Ticking the sign box picks the register size again for the signed value.
        If sender Is CheckBoxOtricatelnoe Then GrupBoxBytes_Enb()
        If CheckBoxOtricatelnoe.Checked Then
            ' The sign box negates the typed value. Blue text marks the negative form and dark red
            ' the positive form.
            chislo = -1 * Val(TextBox1.Text)
            TextBox2.ForeColor = Color.DarkBlue
        Else
            chislo = Val(TextBox1.Text)
            TextBox2.ForeColor = Color.DarkRed
        End If

        ' 32 bits is the default when no radio button is checked.
        TextBox2.Text = PredstavlenieDecChislaVMemory(chislo, 32)

        For Each chx As Control In GroupBoxBytes.Controls 'GroupBoxBytes подключение к контрол
            ' The full type name is "System.Windows.Forms.RadioButton", so a match is found after
            ' position 0.
            If chx.GetType.ToString.IndexOf("RadioButton") > 0 Then
                Dim radioButtonS As RadioButton = chx
                If radioButtonS.Checked Then
                    ' The Tag of the checked radio button is read as the bit count N.
                    TextBox2.Text = PredstavlenieDecChislaVMemory(chislo, Val(radioButtonS.Tag))
                End If
            End If
        Next
    End Sub

End Class
