<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms as the program joins them: the main form and the solution dialog come from
''' My.Forms, controls are set as a user sets them, and results are read back from the list and
''' TextBox2.
''' </summary>
Public Class ConverterTests
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ' A new default instance of the main form, shown so that main_Load builds the digit buttons.
    ' Under the test host Application.StartupPath is the host's folder, so the list's image path
    ' is pointed at the program's own folder, keeping the rest of the path as the program built it.
    Private Shared Function NewMain() As WindowsApplication1.main
        ' Clearing the default instance makes the next read of My.Forms.main build a new form, so
        ' each test starts without state left by an earlier test.
        WindowsApplication1.My.MyProject.Forms.main = Nothing
        Dim form = WindowsApplication1.My.MyProject.Forms.main
        Dim imagePath = GetType(WindowsApplication1.main).GetField("AppPathForImage", Flags)
        ' Only the StartupPath prefix is swapped: CodeBase is a file URI, LocalPath turns it into
        ' a file path, and GetDirectoryName keeps its folder. This runs before Show, while the
        ' form is built but not yet loaded.
        imagePath.SetValue(form, CStr(imagePath.GetValue(form)).Replace(Application.StartupPath,
            IO.Path.GetDirectoryName(New Uri(GetType(WindowsApplication1.main).Assembly.CodeBase).LocalPath)))
        form.Show()
        Return form
    End Function

    ' Raises an event the way the control itself does, through its protected On... method.
    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        ' Going through the protected method runs the same handlers a real mouse or key event
        ' would, with no input needed.
        target.GetType().GetMethod(method, Flags).Invoke(target, {args})
    End Sub

    Private Shared Function Items(form As WindowsApplication1.main) As String()
        ' Items as the list shows them, in list order, so a test can compare the whole history at
        ' once.
        Return form.ListBox1.Items.Cast(Of Object)().Select(Function(item) item.ToString()).ToArray()
    End Function

    Private Shared Function EnabledDigits(form As WindowsApplication1.main) As String
        ' Joins the texts of the enabled "bt" buttons in Controls order; for example, with binary
        ' as the source this gives "01".
        Return String.Concat(form.GroupBoxCifra.Controls.OfType(Of Button)().
            Where(Function(b) b.Name.StartsWith("bt") And b.Enabled).Select(Function(b) b.Text))
    End Function

    Private Shared Sub Click(form As WindowsApplication1.main, button As String)
        ' PerformClick does nothing on a disabled button, so clicking a digit the current base
        ' forbids enters nothing.
        CType(form.GroupBoxCifra.Controls(button), Button).PerformClick()
    End Sub

    ' Double-clicks a history item; the dialog is closed once it has painted its solution. Returns
    ' the pieces the dialog parsed and computed (StResult).
    Private Shared Function OpenSolution(form As WindowsApplication1.main, index As Integer) As String()
        ' This is the same default instance the double-click uses, so the handler below is
        ' attached to the dialog that opens.
        Dim dialog = WindowsApplication1.My.MyProject.Forms.reshenie
        Dim painted As Size
        ' Setting DialogResult closes the dialog so control comes back to the test; if Paint never
        ' ran, painted stays Size.Empty and the check below fails.
        AddHandler dialog.Paint, Sub()
                                     painted = dialog.PictureBox1.Image.Size
                                     dialog.DialogResult = DialogResult.OK
                                 End Sub
        ' The double-click works on the selected item; with nothing selected the dialog stays
        ' closed.
        form.ListBox1.SelectedIndex = index
        Raise(form.ListBox1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
        Assert.Equal(New Size(1000, 1200), painted)
        ' Clone returns a copy, so the result stays put if the dialog later writes into the same
        ' array.
        Return CType(GetType(WindowsApplication1.reshenie).GetField("StResult", Flags).GetValue(dialog), String()).Clone()
    End Function

    ' Clicks the button and closes the message box that it shows; returns whether one was shown.
    Private Shared Function ClickShowsMessage(button As Button) As Boolean
        Dim shown = False
        ' A Windows Forms timer ticks on the UI thread, so it can only fire while the click is
        ' still waiting in a message loop.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' ToArray takes a snapshot, because closing a form removes
                                       ' it from Application.OpenForms during the loop.
                                       For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If Not TypeOf open Is WindowsApplication1.main Then shown = True : open.Close()
                                       Next
                                   End Sub
            timer.Start()
            button.PerformClick()
        End Using
        Return shown
    End Function

    <Fact>
    Public Sub StartMakesMainFormWithDigitButtons()
        WindowsApplication1.My.MyProject.Forms.main = Nothing
        Dim app = WindowsApplication1.My.MyProject.Application
        Dim appBase = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase)
        ' OnCreateMainForm is protected, so it is invoked through the framework base class, as
        ' startup does; the next lines check that MainForm is the My.Forms instance.
        appBase.GetMethod("OnCreateMainForm", Flags).Invoke(app, Nothing)
        Dim form = CType(appBase.GetProperty("MainForm", Flags).GetValue(app), WindowsApplication1.main)
        Assert.Same(WindowsApplication1.My.MyProject.Forms.main, form)
        form.Show()
        Assert.Equal("Числовой конвертор", form.Text)
        ' There are 36 digit buttons, but only the ten valid in the default decimal base are
        ' enabled.
        Assert.Equal(36, form.GroupBoxCifra.Controls.OfType(Of Button)().Count(Function(b) b.Name.StartsWith("bt")))
        Assert.Equal("0123456789", EnabledDigits(form))

        form.RadioButtonBin.Checked = True
        Assert.Equal("01", EnabledDigits(form))
        ' A base cannot be its own target, so the binary target box is disabled while binary is
        ' the source.
        Assert.False(form.CheckBoxBin.Enabled)
        Assert.True(form.CheckBoxDec.Enabled)
    End Sub

    <Fact>
    Public Sub ConvertsDecimalToCheckedTargetsAndDrawsBasesAsSubscripts()
        Dim form = NewMain()
        form.TextBox1.Text = "13.625"
        form.NUpDTochnost.Value = 2
        form.CheckBoxOct.Checked = True
        form.CheckBoxHex.Checked = True
        form.CheckBoxProisvol.Checked = True
        form.NUpDNaiti.Value = 5
        form.Button1.PerformClick()
        ' Binary appears though only its box was not ticked here. The worked numbers: 13 is 1101
        ' in base 2, 15 in base 8, D in base 16 and 23 in base 5. For .625, 0.625·2 gives 1 then
        ' 0.25·2 gives 0, cut to two digits; 0.625·8 = 5; 0.625·16 = 10 = A; 0.625·5 = 3.125 gives
        ' 3, then 0.125·5 = 0.625 gives 0.
        Assert.Equal({"13.625[10]  = 1101.10(2)", "13.625[10]  = 15.5(8)", "13.625[10]  = D.A(16)", "13.625[10]  = 23.30(5)"}, Items(form))

        ' A bitmap one item high is enough to draw item 0 and look for its colours.
        Using bitmap As New Bitmap(form.ListBox1.Width, form.ListBox1.ItemHeight), g = Graphics.FromImage(bitmap)
            Raise(form.ListBox1, "OnDrawItem", New DrawItemEventArgs(g, form.ListBox1.Font,
                New Rectangle(0, 0, bitmap.Width, bitmap.Height), 0, DrawItemState.None, Color.Black, Color.White))
            Dim blue = 0
            For x = 0 To bitmap.Width - 1
                For y = 0 To bitmap.Height - 1
                    Dim pixel = bitmap.GetPixel(x, y)
                    ' Counts strongly blue pixels; any one of them is enough to pass.
                    If pixel.B > 150 And pixel.R < 100 And pixel.G < 100 Then blue += 1
                Next
            Next
            Assert.True(blue > 0, "the bases are drawn in blue")
        End Using
    End Sub

    <Fact>
    Public Sub ConvertsBinaryToDecOctHex()
        Dim form = NewMain()
        form.RadioButtonBin.Checked = True
        form.CheckBoxDec.Checked = True
        form.CheckBoxOct.Checked = True
        form.CheckBoxHex.Checked = True
        form.TextBox1.Text = "1011.1"
        form.Button1.PerformClick()
        ' 1011.1 is 8+2+1+0.5 = 11.5; grouping bits gives 001 011.100 = 13.4 in octal and
        ' 1011.1000 = B.8 in hex.
        Assert.Equal({"1011.1[2]  = 11.5(10)", "1011.1[2]  = 13.4(8)", "1011.1[2]  = B.8(16)"}, Items(form))

        ' A value that Double.ToString writes with an exponent (6.103515625E-05) comes out in fixed-point.
        form.NUpDTochnost.Value = 5
        form.TextBox1.Text = "0.00000000000001"
        form.Button1.PerformClick()
        ' 2^-14 = 0.00006103515625. In octal, multiplying by 8 five times gives digits 0,0,0,0,2,
        ' and in hex 2^-14·16^4 = 4; those two results have no leading zero. Skip(3) passes over
        ' the first run's items.
        Assert.Equal({"0.00000000000001[2]  = 0.00006103515625(10)", "0.00000000000001[2]  = .00002(8)",
                      "0.00000000000001[2]  = .0004(16)"}, Items(form).Skip(3))
    End Sub

    <Fact>
    Public Sub ConvertsFromAnyBase()
        Dim form = NewMain()
        form.CheckBoxOsnRavno.Checked = True
        form.NUpDDano.Value = 36
        form.CheckBoxDec.Checked = True
        form.CheckBoxBin.Checked = True
        form.TextBox1.Text = "Z"
        form.Button1.PerformClick()
        ' Z is 35 = 32+2+1, which is 100011 in binary.
        Assert.Equal({"Z[36]  = 35(10)", "Z[36]  = 100011(2)"}, Items(form))
        ' Past the Long range the number is refused with a message instead of failing.
        form.TextBox1.Text = "ZZZZZZZZZZZZZZ"
        ' Fourteen Zs are 36^14−1, about 6.1e21, far past Long.MaxValue of about 9.2e18.
        Assert.True(ClickShowsMessage(form.Button1))
        ' The refused number adds nothing to the history.
        Assert.Equal(2, form.ListBox1.Items.Count)
    End Sub

    <Fact>
    Public Sub EntersDigitsByButtonsAndKeyboard()
        Dim form = NewMain()
        Click(form, "bt1")
        Click(form, "bt9")
        Click(form, "ButtonTochka")
        Click(form, "bt5")
        Assert.Equal("19.5", form.TextBox1.Text)
        ' Entering a dot enables the precision control.
        Assert.True(form.NUpDTochnost.Enabled)
        Click(form, "ButtonClearChislo")
        Assert.Equal("", form.TextBox1.Text)

        Click(form, "bt7")
        form.RadioButtonBin.Checked = True
        ' Changing the source base clears the number being typed.
        Assert.Equal("", form.TextBox1.Text)
        Dim key As New KeyPressEventArgs("7"c)
        Raise(form.TextBox1, "OnKeyPress", key)
        ' A KeyChar set to zero means the '7' was refused, since 7 is not a binary digit.
        Assert.Equal(ChrW(0), key.KeyChar)

        form.RadioButtonHex.Checked = True
        key = New KeyPressEventArgs("f"c)
        Raise(form.TextBox1, "OnKeyPress", key)
        ' Hex letters typed in lower case are turned into upper case.
        Assert.Equal("F"c, key.KeyChar)
    End Sub

    <Fact>
    Public Sub DeletesSelectedAndClearsHistory()
        Dim form = NewMain()
        form.TextBox1.Text = "13"
        form.CheckBoxOct.Checked = True
        form.CheckBoxHex.Checked = True
        form.Button1.PerformClick()
        ' The items are the binary, octal and hex results, so index 1 removes the octal one.
        form.ListBox1.SelectedIndex = 1
        form.Button3.PerformClick()
        Assert.Equal({"13[10]  = 1101(2)", "13[10]  = D(16)"}, Items(form))
        form.Button2.PerformClick()
        Assert.Empty(form.ListBox1.Items)
    End Sub

    <Fact>
    Public Sub SolutionDialogComputesThePiecesOfTheResult()
        Dim form = NewMain()
        ' With nothing selected there is nothing to solve, and the dialog does not open.
        Dim opened = False
        AddHandler WindowsApplication1.My.MyProject.Forms.reshenie.Load, Sub() opened = True
        Raise(form.ListBox1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
        Assert.False(opened)
        form.TextBox1.Text = "13.625"
        form.Button1.PerformClick()
        ' StResult holds Nothing at 0, then the source number, its base, the result, the target
        ' base, the whole part and the fraction.
        Assert.Equal({Nothing, "13.625", "10", "1101.10", "2", "13", ".625"}, OpenSolution(form, 0))

        form.RadioButtonBin.Checked = True
        form.CheckBoxOct.Checked = True
        form.TextBox1.Text = "1011.1"
        form.Button1.PerformClick()
        Assert.Equal({Nothing, "1011.1", "2", "13.4", "8", "11", ".5"}, OpenSolution(form, 1))
        form.TextBox1.Text = "0.00000000000001"
        form.Button1.PerformClick()
        ' The fraction 2^-14 is written in fixed point, without its leading zero.
        Assert.Equal(".00006103515625", OpenSolution(form, 2)(6))
    End Sub

    <Fact>
    Public Sub ShowsWholeDecimalInRegister()
        Dim form = NewMain()
        form.TextBox1.Text = "5"
        Assert.True(form.RadioButton1byte.Checked)
        ' In one byte, 5 is 101 padded to eight bits.
        Assert.Equal("00000101", form.TextBox2.Text)
        form.TextBox1.Text = "300"
        Assert.True(form.RadioButton2byte.Checked)
        Assert.Equal("0000000100101100", form.TextBox2.Text)
        form.CheckBoxOtricatelnoe.Checked = True
        ' -300 in two bytes is 65536−300 = 65236 = FED4 in hex.
        Assert.Equal("1111111011010100", form.TextBox2.Text)
        ' Typed while the sign box is ticked, the number is negative too, and -200 needs 2 bytes.
        form.TextBox1.Text = "200"
        Assert.True(form.RadioButton2byte.Checked)
        ' -200 is below the one-byte range, and 65536−200 = 65336 = FF38 in hex.
        Assert.Equal("1111111100111000", form.TextBox2.Text)
        ' The sign box picks the size again: 200 fits 1 byte, -200 does not.
        form.CheckBoxOtricatelnoe.Checked = False
        ' Positive 200 fits one byte, whose pattern reaches 255.
        Assert.True(form.RadioButton1byte.Checked)
        form.CheckBoxOtricatelnoe.Checked = True
        Assert.Equal("1111111100111000", form.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub RegisterSizeFollowsTheRange()
        Dim form = NewMain()
        form.TextBox1.Text = "70000"
        Assert.True(form.RadioButton4byte.Checked)
        Assert.False(form.RadioButton2byte.Enabled)
        ' 70000 is past 65535, and 70000 = 11170 in hex, padded to 32 bits.
        Assert.Equal("00000000000000010001000101110000", form.TextBox2.Text)
        form.TextBox1.Text = "12345678901234567890"
        ' A number past the 4-byte range can neither use nor pick the 4-byte size.
        Assert.False(form.RadioButton4byte.Enabled Or form.RadioButton4byte.Checked)
        form.TextBox1.Text = "5.5"
        ' A number with a fraction has no register form, so the size group is disabled and the
        ' pattern is empty.
        Assert.False(form.GroupBoxBytes.Enabled)
        Assert.Equal("", form.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub ValidatesDigitsAgainstTheBase()
        Dim form = NewMain()
        ' ProverkaChisla is private, so it is called by reflection with a number and a base.
        Dim check = Function(text As String, base As Integer) CBool(GetType(WindowsApplication1.main).
            GetMethod("ProverkaChisla", Flags).Invoke(form, {text, base}))
        ' Hex letters pass in lower case, as does a single dot.
        Assert.True(check("1a.f", 16))
        Assert.False(check("1a", 10))
        Assert.False(check("1.2.3", 10))
    End Sub

    <Fact>
    Public Sub FractionStopsAtZeroAndLeadingDotReadsAsZero()
        Dim form = NewMain()
        form.NUpDTochnost.Value = 5
        form.TextBox1.Text = "13.625"
        form.Button1.PerformClick()
        form.RadioButtonBin.Checked = True
        form.CheckBoxDec.Checked = True
        form.TextBox1.Text = ".1"
        form.Button1.PerformClick()
        ' Precision 5 still gives only 101, because the digits stop once the fraction reaches
        ' zero. ".1" is listed as 0.1, and 0.1 in binary is 0.5.
        Assert.Equal({"13.625[10]  = 1101.101(2)", "0.1[2]  = 0.5(10)"}, Items(form))
    End Sub
End Class
