<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxOsDanoPr = New System.Windows.Forms.GroupBox()
        Me.NUpDDano = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxOsnRavno = New System.Windows.Forms.CheckBox()
        Me.GroupBoxOsDanoFix = New System.Windows.Forms.GroupBox()
        Me.RadioButtonHex = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOct = New System.Windows.Forms.RadioButton()
        Me.RadioButtonBin = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDec = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxEndOs = New System.Windows.Forms.GroupBox()
        Me.NUpDTochnost = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxProisvol = New System.Windows.Forms.CheckBox()
        Me.NUpDNaiti = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBoxHex = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOct = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBin = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDec = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBoxResult = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBoxCifra = New System.Windows.Forms.GroupBox()
        Me.ButtonTochka = New System.Windows.Forms.Button()
        Me.ButtonClearChislo = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GroupBoxBytes = New System.Windows.Forms.GroupBox()
        Me.CheckBoxOtricatelnoe = New System.Windows.Forms.CheckBox()
        Me.RadioButton4byte = New System.Windows.Forms.RadioButton()
        Me.RadioButton2byte = New System.Windows.Forms.RadioButton()
        Me.RadioButton1byte = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxOsDanoPr.SuspendLayout()
        CType(Me.NUpDDano, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxOsDanoFix.SuspendLayout()
        Me.GroupBoxEndOs.SuspendLayout()
        CType(Me.NUpDTochnost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NUpDNaiti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxResult.SuspendLayout()
        Me.GroupBoxCifra.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBoxBytes.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBoxOsDanoPr)
        Me.GroupBox1.Controls.Add(Me.GroupBoxOsDanoFix)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(316, 110)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Данные"
        '
        'GroupBoxOsDanoPr
        '
        Me.GroupBoxOsDanoPr.Controls.Add(Me.NUpDDano)
        Me.GroupBoxOsDanoPr.Controls.Add(Me.CheckBoxOsnRavno)
        Me.GroupBoxOsDanoPr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBoxOsDanoPr.Location = New System.Drawing.Point(196, 18)
        Me.GroupBoxOsDanoPr.Name = "GroupBoxOsDanoPr"
        Me.GroupBoxOsDanoPr.Size = New System.Drawing.Size(109, 43)
        Me.GroupBoxOsDanoPr.TabIndex = 4
        Me.GroupBoxOsDanoPr.TabStop = False
        Me.GroupBoxOsDanoPr.Text = "Произвольная"
        '
        'NUpDDano
        '
        Me.NUpDDano.Enabled = False
        Me.NUpDDano.Location = New System.Drawing.Point(39, 16)
        Me.NUpDDano.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUpDDano.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUpDDano.Name = "NUpDDano"
        Me.NUpDDano.Size = New System.Drawing.Size(43, 21)
        Me.NUpDDano.TabIndex = 5
        Me.NUpDDano.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'CheckBoxOsnRavno
        '
        Me.CheckBoxOsnRavno.AutoSize = True
        Me.CheckBoxOsnRavno.Location = New System.Drawing.Point(17, 19)
        Me.CheckBoxOsnRavno.Name = "CheckBoxOsnRavno"
        Me.CheckBoxOsnRavno.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxOsnRavno.TabIndex = 4
        Me.CheckBoxOsnRavno.UseVisualStyleBackColor = True
        '
        'GroupBoxOsDanoFix
        '
        Me.GroupBoxOsDanoFix.Controls.Add(Me.RadioButtonHex)
        Me.GroupBoxOsDanoFix.Controls.Add(Me.RadioButtonOct)
        Me.GroupBoxOsDanoFix.Controls.Add(Me.RadioButtonBin)
        Me.GroupBoxOsDanoFix.Controls.Add(Me.RadioButtonDec)
        Me.GroupBoxOsDanoFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBoxOsDanoFix.Location = New System.Drawing.Point(6, 18)
        Me.GroupBoxOsDanoFix.Name = "GroupBoxOsDanoFix"
        Me.GroupBoxOsDanoFix.Size = New System.Drawing.Size(187, 43)
        Me.GroupBoxOsDanoFix.TabIndex = 3
        Me.GroupBoxOsDanoFix.TabStop = False
        Me.GroupBoxOsDanoFix.Tag = "10"
        Me.GroupBoxOsDanoFix.Text = "Исходная система счисления"
        '
        'RadioButtonHex
        '
        Me.RadioButtonHex.AutoSize = True
        Me.RadioButtonHex.Location = New System.Drawing.Point(137, 19)
        Me.RadioButtonHex.Name = "RadioButtonHex"
        Me.RadioButtonHex.Size = New System.Drawing.Size(47, 19)
        Me.RadioButtonHex.TabIndex = 3
        Me.RadioButtonHex.TabStop = True
        Me.RadioButtonHex.Tag = "16"
        Me.RadioButtonHex.Text = "Hex"
        Me.RadioButtonHex.UseVisualStyleBackColor = True
        '
        'RadioButtonOct
        '
        Me.RadioButtonOct.AutoSize = True
        Me.RadioButtonOct.Location = New System.Drawing.Point(95, 19)
        Me.RadioButtonOct.Name = "RadioButtonOct"
        Me.RadioButtonOct.Size = New System.Drawing.Size(43, 19)
        Me.RadioButtonOct.TabIndex = 2
        Me.RadioButtonOct.TabStop = True
        Me.RadioButtonOct.Tag = "8"
        Me.RadioButtonOct.Text = "Oct"
        Me.RadioButtonOct.UseVisualStyleBackColor = True
        '
        'RadioButtonBin
        '
        Me.RadioButtonBin.AutoSize = True
        Me.RadioButtonBin.Location = New System.Drawing.Point(53, 19)
        Me.RadioButtonBin.Name = "RadioButtonBin"
        Me.RadioButtonBin.Size = New System.Drawing.Size(43, 19)
        Me.RadioButtonBin.TabIndex = 1
        Me.RadioButtonBin.TabStop = True
        Me.RadioButtonBin.Tag = "2"
        Me.RadioButtonBin.Text = "Bin"
        Me.RadioButtonBin.UseVisualStyleBackColor = True
        '
        'RadioButtonDec
        '
        Me.RadioButtonDec.AutoSize = True
        Me.RadioButtonDec.Checked = True
        Me.RadioButtonDec.Location = New System.Drawing.Point(6, 19)
        Me.RadioButtonDec.Name = "RadioButtonDec"
        Me.RadioButtonDec.Size = New System.Drawing.Size(47, 19)
        Me.RadioButtonDec.TabIndex = 0
        Me.RadioButtonDec.TabStop = True
        Me.RadioButtonDec.Tag = "10"
        Me.RadioButtonDec.Text = "Dec"
        Me.RadioButtonDec.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 20)
        Me.Label2.TabIndex = 2
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(69, 69)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(13)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(237, 35)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Число:"
        '
        'GroupBoxEndOs
        '
        Me.GroupBoxEndOs.Controls.Add(Me.NUpDTochnost)
        Me.GroupBoxEndOs.Controls.Add(Me.GroupBox2)
        Me.GroupBoxEndOs.Controls.Add(Me.Label3)
        Me.GroupBoxEndOs.Controls.Add(Me.CheckBoxHex)
        Me.GroupBoxEndOs.Controls.Add(Me.CheckBoxOct)
        Me.GroupBoxEndOs.Controls.Add(Me.CheckBoxBin)
        Me.GroupBoxEndOs.Controls.Add(Me.CheckBoxDec)
        Me.GroupBoxEndOs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBoxEndOs.Location = New System.Drawing.Point(12, 307)
        Me.GroupBoxEndOs.Name = "GroupBoxEndOs"
        Me.GroupBoxEndOs.Size = New System.Drawing.Size(316, 71)
        Me.GroupBoxEndOs.TabIndex = 1
        Me.GroupBoxEndOs.TabStop = False
        Me.GroupBoxEndOs.Text = "Конечная система счисления"
        '
        'NUpDTochnost
        '
        Me.NUpDTochnost.Enabled = False
        Me.NUpDTochnost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.NUpDTochnost.Location = New System.Drawing.Point(69, 47)
        Me.NUpDTochnost.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDTochnost.Name = "NUpDTochnost"
        Me.NUpDTochnost.Size = New System.Drawing.Size(48, 21)
        Me.NUpDTochnost.TabIndex = 10
        Me.NUpDTochnost.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxProisvol)
        Me.GroupBox2.Controls.Add(Me.NUpDNaiti)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(196, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(109, 43)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Произвольная"
        '
        'CheckBoxProisvol
        '
        Me.CheckBoxProisvol.AutoSize = True
        Me.CheckBoxProisvol.Location = New System.Drawing.Point(17, 19)
        Me.CheckBoxProisvol.Name = "CheckBoxProisvol"
        Me.CheckBoxProisvol.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxProisvol.TabIndex = 5
        Me.CheckBoxProisvol.Tag = "random"
        Me.CheckBoxProisvol.UseVisualStyleBackColor = True
        '
        'NUpDNaiti
        '
        Me.NUpDNaiti.Location = New System.Drawing.Point(39, 16)
        Me.NUpDNaiti.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUpDNaiti.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUpDNaiti.Name = "NUpDNaiti"
        Me.NUpDNaiti.Size = New System.Drawing.Size(43, 21)
        Me.NUpDNaiti.TabIndex = 6
        Me.NUpDNaiti.Tag = "random"
        Me.NUpDNaiti.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Точность"
        '
        'CheckBoxHex
        '
        Me.CheckBoxHex.AutoSize = True
        Me.CheckBoxHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBoxHex.Location = New System.Drawing.Point(145, 25)
        Me.CheckBoxHex.Name = "CheckBoxHex"
        Me.CheckBoxHex.Size = New System.Drawing.Size(48, 19)
        Me.CheckBoxHex.TabIndex = 4
        Me.CheckBoxHex.Tag = "16"
        Me.CheckBoxHex.Text = "Hex"
        Me.CheckBoxHex.UseVisualStyleBackColor = True
        '
        'CheckBoxOct
        '
        Me.CheckBoxOct.AutoSize = True
        Me.CheckBoxOct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBoxOct.Location = New System.Drawing.Point(100, 25)
        Me.CheckBoxOct.Name = "CheckBoxOct"
        Me.CheckBoxOct.Size = New System.Drawing.Size(44, 19)
        Me.CheckBoxOct.TabIndex = 3
        Me.CheckBoxOct.Tag = "8"
        Me.CheckBoxOct.Text = "Oct"
        Me.CheckBoxOct.UseVisualStyleBackColor = True
        '
        'CheckBoxBin
        '
        Me.CheckBoxBin.AutoSize = True
        Me.CheckBoxBin.Checked = True
        Me.CheckBoxBin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBoxBin.Location = New System.Drawing.Point(58, 25)
        Me.CheckBoxBin.Name = "CheckBoxBin"
        Me.CheckBoxBin.Size = New System.Drawing.Size(44, 19)
        Me.CheckBoxBin.TabIndex = 1
        Me.CheckBoxBin.Tag = "2"
        Me.CheckBoxBin.Text = "Bin"
        Me.CheckBoxBin.UseVisualStyleBackColor = True
        '
        'CheckBoxDec
        '
        Me.CheckBoxDec.AutoSize = True
        Me.CheckBoxDec.Enabled = False
        Me.CheckBoxDec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBoxDec.Location = New System.Drawing.Point(12, 25)
        Me.CheckBoxDec.Name = "CheckBoxDec"
        Me.CheckBoxDec.Size = New System.Drawing.Size(48, 19)
        Me.CheckBoxDec.TabIndex = 0
        Me.CheckBoxDec.Tag = "10"
        Me.CheckBoxDec.Text = "Dec"
        Me.CheckBoxDec.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(12, 384)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(193, 30)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Перевести"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBoxResult
        '
        Me.GroupBoxResult.Controls.Add(Me.Button3)
        Me.GroupBoxResult.Controls.Add(Me.Button2)
        Me.GroupBoxResult.Controls.Add(Me.ListBox1)
        Me.GroupBoxResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBoxResult.Location = New System.Drawing.Point(334, 12)
        Me.GroupBoxResult.Name = "GroupBoxResult"
        Me.GroupBoxResult.Size = New System.Drawing.Size(437, 366)
        Me.GroupBoxResult.TabIndex = 2
        Me.GroupBoxResult.TabStop = False
        Me.GroupBoxResult.Text = "Результат перевода"
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(224, 311)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(196, 30)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Удалить выбранное"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(12, 312)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(198, 30)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Очистить историю"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 25
        Me.ListBox1.Location = New System.Drawing.Point(12, 21)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(408, 279)
        Me.ListBox1.TabIndex = 0
        '
        'GroupBoxCifra
        '
        Me.GroupBoxCifra.Controls.Add(Me.ButtonTochka)
        Me.GroupBoxCifra.Controls.Add(Me.ButtonClearChislo)
        Me.GroupBoxCifra.Location = New System.Drawing.Point(12, 128)
        Me.GroupBoxCifra.Name = "GroupBoxCifra"
        Me.GroupBoxCifra.Size = New System.Drawing.Size(316, 173)
        Me.GroupBoxCifra.TabIndex = 3
        Me.GroupBoxCifra.TabStop = False
        Me.GroupBoxCifra.Text = "Цифры"
        '
        'ButtonTochka
        '
        Me.ButtonTochka.Location = New System.Drawing.Point(6, 145)
        Me.ButtonTochka.Name = "ButtonTochka"
        Me.ButtonTochka.Size = New System.Drawing.Size(50, 22)
        Me.ButtonTochka.TabIndex = 1
        Me.ButtonTochka.Text = "."
        Me.ButtonTochka.UseVisualStyleBackColor = True
        '
        'ButtonClearChislo
        '
        Me.ButtonClearChislo.Location = New System.Drawing.Point(6, 19)
        Me.ButtonClearChislo.Name = "ButtonClearChislo"
        Me.ButtonClearChislo.Size = New System.Drawing.Size(50, 22)
        Me.ButtonClearChislo.TabIndex = 0
        Me.ButtonClearChislo.Text = "Сброс"
        Me.ButtonClearChislo.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.GroupBoxBytes)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 420)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(759, 94)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Представление целого десятичного числа в памяти ПК"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(322, 20)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(431, 65)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Результат представления целого десятичного числа в памяти ПК"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(12, 25)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(408, 29)
        Me.TextBox2.TabIndex = 0
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBoxBytes
        '
        Me.GroupBoxBytes.Controls.Add(Me.CheckBoxOtricatelnoe)
        Me.GroupBoxBytes.Controls.Add(Me.RadioButton4byte)
        Me.GroupBoxBytes.Controls.Add(Me.RadioButton2byte)
        Me.GroupBoxBytes.Controls.Add(Me.RadioButton1byte)
        Me.GroupBoxBytes.Enabled = False
        Me.GroupBoxBytes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBoxBytes.Location = New System.Drawing.Point(6, 20)
        Me.GroupBoxBytes.Name = "GroupBoxBytes"
        Me.GroupBoxBytes.Size = New System.Drawing.Size(310, 65)
        Me.GroupBoxBytes.TabIndex = 4
        Me.GroupBoxBytes.TabStop = False
        Me.GroupBoxBytes.Tag = "10"
        Me.GroupBoxBytes.Text = "Размер регистра"
        '
        'CheckBoxOtricatelnoe
        '
        Me.CheckBoxOtricatelnoe.AutoSize = True
        Me.CheckBoxOtricatelnoe.Location = New System.Drawing.Point(7, 42)
        Me.CheckBoxOtricatelnoe.Name = "CheckBoxOtricatelnoe"
        Me.CheckBoxOtricatelnoe.Size = New System.Drawing.Size(117, 19)
        Me.CheckBoxOtricatelnoe.TabIndex = 3
        Me.CheckBoxOtricatelnoe.Text = "отрицательное"
        Me.CheckBoxOtricatelnoe.UseVisualStyleBackColor = True
        '
        'RadioButton4byte
        '
        Me.RadioButton4byte.AutoSize = True
        Me.RadioButton4byte.Location = New System.Drawing.Point(148, 19)
        Me.RadioButton4byte.Name = "RadioButton4byte"
        Me.RadioButton4byte.Size = New System.Drawing.Size(70, 19)
        Me.RadioButton4byte.TabIndex = 2
        Me.RadioButton4byte.TabStop = True
        Me.RadioButton4byte.Tag = "32"
        Me.RadioButton4byte.Text = "4 байта"
        Me.RadioButton4byte.UseVisualStyleBackColor = True
        '
        'RadioButton2byte
        '
        Me.RadioButton2byte.AutoSize = True
        Me.RadioButton2byte.Location = New System.Drawing.Point(72, 19)
        Me.RadioButton2byte.Name = "RadioButton2byte"
        Me.RadioButton2byte.Size = New System.Drawing.Size(70, 19)
        Me.RadioButton2byte.TabIndex = 1
        Me.RadioButton2byte.TabStop = True
        Me.RadioButton2byte.Tag = "16"
        Me.RadioButton2byte.Text = "2 байта"
        Me.RadioButton2byte.UseVisualStyleBackColor = True
        '
        'RadioButton1byte
        '
        Me.RadioButton1byte.AutoSize = True
        Me.RadioButton1byte.Checked = True
        Me.RadioButton1byte.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton1byte.Name = "RadioButton1byte"
        Me.RadioButton1byte.Size = New System.Drawing.Size(63, 19)
        Me.RadioButton1byte.TabIndex = 0
        Me.RadioButton1byte.TabStop = True
        Me.RadioButton1byte.Tag = "8"
        Me.RadioButton1byte.Text = "1 байт"
        Me.RadioButton1byte.UseVisualStyleBackColor = True
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 519)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBoxCifra)
        Me.Controls.Add(Me.GroupBoxResult)
        Me.Controls.Add(Me.GroupBoxEndOs)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Числовой конвертор"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxOsDanoPr.ResumeLayout(False)
        Me.GroupBoxOsDanoPr.PerformLayout()
        CType(Me.NUpDDano, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxOsDanoFix.ResumeLayout(False)
        Me.GroupBoxOsDanoFix.PerformLayout()
        Me.GroupBoxEndOs.ResumeLayout(False)
        Me.GroupBoxEndOs.PerformLayout()
        CType(Me.NUpDTochnost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NUpDNaiti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxResult.ResumeLayout(False)
        Me.GroupBoxCifra.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBoxBytes.ResumeLayout(False)
        Me.GroupBoxBytes.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxOsDanoFix As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonBin As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDec As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxEndOs As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBoxBin As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDec As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxResult As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBoxHex As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxOct As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxProisvol As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBoxCifra As System.Windows.Forms.GroupBox
    Friend WithEvents NUpDNaiti As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButtonOct As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonHex As System.Windows.Forms.RadioButton
    Friend WithEvents NUpDDano As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxOsnRavno As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxOsDanoPr As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonTochka As System.Windows.Forms.Button
    Friend WithEvents ButtonClearChislo As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NUpDTochnost As System.Windows.Forms.NumericUpDown

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxBytes As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4byte As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2byte As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1byte As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxOtricatelnoe As System.Windows.Forms.CheckBox
End Class
