<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.RadioButton19 = New System.Windows.Forms.RadioButton()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.RadioButton20 = New System.Windows.Forms.RadioButton()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.RadioButton28 = New System.Windows.Forms.RadioButton()
        Me.RadioButton29 = New System.Windows.Forms.RadioButton()
        Me.RadioButton30 = New System.Windows.Forms.RadioButton()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.RadioButton31 = New System.Windows.Forms.RadioButton()
        Me.RadioButton32 = New System.Windows.Forms.RadioButton()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.RadioButton33 = New System.Windows.Forms.RadioButton()
        Me.RadioButton34 = New System.Windows.Forms.RadioButton()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.RadioButton35 = New System.Windows.Forms.RadioButton()
        Me.RadioButton36 = New System.Windows.Forms.RadioButton()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.RadioButton37 = New System.Windows.Forms.RadioButton()
        Me.RadioButton38 = New System.Windows.Forms.RadioButton()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.RadioButton39 = New System.Windows.Forms.RadioButton()
        Me.RadioButton40 = New System.Windows.Forms.RadioButton()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.RadioButton41 = New System.Windows.Forms.RadioButton()
        Me.RadioButton42 = New System.Windows.Forms.RadioButton()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.RadioButton43 = New System.Windows.Forms.RadioButton()
        Me.RadioButton44 = New System.Windows.Forms.RadioButton()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.RadioButton45 = New System.Windows.Forms.RadioButton()
        Me.RadioButton46 = New System.Windows.Forms.RadioButton()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.RadioButton47 = New System.Windows.Forms.RadioButton()
        Me.RadioButton48 = New System.Windows.Forms.RadioButton()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ListView8 = New System.Windows.Forms.ListView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DateTimePicker5 = New System.Windows.Forms.DateTimePicker()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.ListView5 = New System.Windows.Forms.ListView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.ListView6 = New System.Windows.Forms.ListView()
        Me.ListView7 = New System.Windows.Forms.ListView()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1264, 862)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.DateTimePicker1)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.ListView4)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.TextBox27)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.TextBox28)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.TextBox29)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.TextBox30)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.TextBox31)
        Me.TabPage1.Controls.Add(Me.TextBox32)
        Me.TabPage1.Controls.Add(Me.TextBox36)
        Me.TabPage1.Controls.Add(Me.TextBox37)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button16)
        Me.TabPage1.Controls.Add(Me.Button17)
        Me.TabPage1.Controls.Add(Me.Button15)
        Me.TabPage1.Controls.Add(Me.Button41)
        Me.TabPage1.Controls.Add(Me.Button18)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1256, 833)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "看護必要度"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DateTimePicker3)
        Me.TabPage2.Controls.Add(Me.Button20)
        Me.TabPage2.Controls.Add(Me.Button19)
        Me.TabPage2.Controls.Add(Me.Button21)
        Me.TabPage2.Controls.Add(Me.Button42)
        Me.TabPage2.Controls.Add(Me.Button22)
        Me.TabPage2.Controls.Add(Me.Button23)
        Me.TabPage2.Controls.Add(Me.ListView5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1256, 833)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "個人月間"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.ComboBox4)
        Me.TabPage3.Controls.Add(Me.DateTimePicker4)
        Me.TabPage3.Controls.Add(Me.Button33)
        Me.TabPage3.Controls.Add(Me.Button34)
        Me.TabPage3.Controls.Add(Me.Button28)
        Me.TabPage3.Controls.Add(Me.Button31)
        Me.TabPage3.Controls.Add(Me.Button32)
        Me.TabPage3.Controls.Add(Me.Button40)
        Me.TabPage3.Controls.Add(Me.Button29)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Button25)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Button30)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.Button26)
        Me.TabPage3.Controls.Add(Me.Button27)
        Me.TabPage3.Controls.Add(Me.ListView6)
        Me.TabPage3.Controls.Add(Me.ListView7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1256, 833)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "月次集計"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(6, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120, 23)
        Me.ComboBox1.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(130, 8)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(120, 22)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(254, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 34)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "患者一覧"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListView4
        '
        Me.ListView4.Location = New System.Drawing.Point(6, 40)
        Me.ListView4.MultiSelect = False
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(324, 400)
        Me.ListView4.TabIndex = 3
        Me.ListView4.UseCompatibleStateImageBehavior = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(336, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 15)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "患者ID"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(392, 8)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(100, 22)
        Me.TextBox27.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(498, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 15)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "氏名"
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(538, 8)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(130, 22)
        Me.TextBox28.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(674, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "カナ"
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(714, 8)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(130, 22)
        Me.TextBox29.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(850, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 15)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "性別"
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(890, 8)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(40, 22)
        Me.TextBox30.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(936, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "生年月日"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(1006, 8)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(100, 22)
        Me.TextBox31.TabIndex = 13
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(1112, 8)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(40, 22)
        Me.TextBox32.TabIndex = 14
        '
        'TextBox36
        '
        Me.TextBox36.Location = New System.Drawing.Point(336, 40)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(130, 22)
        Me.TextBox36.TabIndex = 15
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(472, 40)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(90, 22)
        Me.TextBox37.TabIndex = 16
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(568, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 34)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "ID検索"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(654, 36)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(70, 34)
        Me.Button16.TabIndex = 18
        Me.Button16.Text = "読込"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(730, 36)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(70, 34)
        Me.Button17.TabIndex = 19
        Me.Button17.Text = "クリア"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(806, 36)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(110, 34)
        Me.Button15.TabIndex = 20
        Me.Button15.Text = "看護師登録"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(922, 36)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(130, 34)
        Me.Button41.TabIndex = 21
        Me.Button41.Text = "ライセンス登録"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(1058, 36)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(70, 34)
        Me.Button18.TabIndex = 22
        Me.Button18.Text = "終了"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.DateTimePicker2)
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.Controls.Add(Me.Button11)
        Me.Panel2.Controls.Add(Me.Button39)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.TextBox23)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.TextBox24)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.TextBox25)
        Me.Panel2.Controls.Add(Me.TextBox26)
        Me.Panel2.Controls.Add(Me.ListBox1)
        Me.Panel2.Controls.Add(Me.ListBox2)
        Me.Panel2.Controls.Add(Me.ListBox3)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.GroupBox10)
        Me.Panel2.Controls.Add(Me.GroupBox18)
        Me.Panel2.Controls.Add(Me.ListView1)
        Me.Panel2.Controls.Add(Me.ListView2)
        Me.Panel2.Controls.Add(Me.ListView3)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Controls.Add(Me.Button13)
        Me.Panel2.Controls.Add(Me.Button14)
        Me.Panel2.Location = New System.Drawing.Point(336, 72)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(916, 730)
        Me.Panel2.TabIndex = 23
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(4, 99)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(85, 44)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "A"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(4, 149)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(85, 44)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "B"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(4, 199)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(85, 44)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "C"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(97, 8)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(130, 22)
        Me.DateTimePicker2.TabIndex = 3
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(233, 2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(60, 34)
        Me.Button10.TabIndex = 4
        Me.Button10.Text = "前日"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(299, 2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(60, 34)
        Me.Button9.TabIndex = 5
        Me.Button9.Text = "表示"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(365, 2)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(60, 34)
        Me.Button11.TabIndex = 6
        Me.Button11.Text = "翌日"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(431, 2)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(70, 34)
        Me.Button39.TabIndex = 7
        Me.Button39.Text = "再表示"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(507, 8)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(80, 23)
        Me.ComboBox2.TabIndex = 8
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(593, 8)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(160, 23)
        Me.ComboBox3.TabIndex = 9
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(759, 10)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(120, 19)
        Me.CheckBox1.TabIndex = 10
        Me.CheckBox1.Text = "記録者固定"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(97, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "A"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(117, 50)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(50, 22)
        Me.TextBox23.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(177, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 15)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "B"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(197, 50)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(50, 22)
        Me.TextBox24.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(257, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "C"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(277, 50)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(50, 22)
        Me.TextBox25.TabIndex = 16
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(337, 50)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(100, 22)
        Me.TextBox26.TabIndex = 17
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(600, 160)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(300, 184)
        Me.ListBox1.TabIndex = 18
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 15
        Me.ListBox2.Location = New System.Drawing.Point(600, 160)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(300, 184)
        Me.ListBox2.TabIndex = 19
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 15
        Me.ListBox3.Location = New System.Drawing.Point(600, 160)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(300, 184)
        Me.ListBox3.TabIndex = 20
        Me.ListBox3.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox8)
        Me.GroupBox1.Controls.Add(Me.GroupBox9)
        Me.GroupBox1.Location = New System.Drawing.Point(97, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(810, 570)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.Text = "A  モニタリング及び処置等"
        Me.GroupBox1.Visible = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Controls.Add(Me.GroupBox13)
        Me.GroupBox10.Controls.Add(Me.GroupBox14)
        Me.GroupBox10.Controls.Add(Me.GroupBox15)
        Me.GroupBox10.Controls.Add(Me.GroupBox16)
        Me.GroupBox10.Controls.Add(Me.GroupBox17)
        Me.GroupBox10.Location = New System.Drawing.Point(97, 99)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(810, 570)
        Me.GroupBox10.TabIndex = 22
        Me.GroupBox10.Text = "B  患者の状況等"
        Me.GroupBox10.Visible = False
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.GroupBox19)
        Me.GroupBox18.Controls.Add(Me.GroupBox20)
        Me.GroupBox18.Controls.Add(Me.GroupBox21)
        Me.GroupBox18.Controls.Add(Me.GroupBox22)
        Me.GroupBox18.Controls.Add(Me.GroupBox23)
        Me.GroupBox18.Controls.Add(Me.GroupBox24)
        Me.GroupBox18.Controls.Add(Me.GroupBox25)
        Me.GroupBox18.Location = New System.Drawing.Point(97, 99)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(810, 570)
        Me.GroupBox18.TabIndex = 23
        Me.GroupBox18.Text = "C  手術等の医学的状況"
        Me.GroupBox18.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(97, 99)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(810, 570)
        Me.ListView1.TabIndex = 24
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ListView2
        '
        Me.ListView2.Location = New System.Drawing.Point(97, 99)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(810, 570)
        Me.ListView2.TabIndex = 25
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.Visible = False
        '
        'ListView3
        '
        Me.ListView3.Location = New System.Drawing.Point(97, 99)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(810, 570)
        Me.ListView3.TabIndex = 26
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(97, 680)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(150, 40)
        Me.Button6.TabIndex = 27
        Me.Button6.Text = "前日コピー"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(97, 680)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(150, 40)
        Me.Button7.TabIndex = 28
        Me.Button7.Text = "前日コピー"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(97, 680)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(150, 40)
        Me.Button8.TabIndex = 29
        Me.Button8.Text = "前日コピー"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(260, 680)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(150, 40)
        Me.Button12.TabIndex = 30
        Me.Button12.Text = "A登録"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(260, 680)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(150, 40)
        Me.Button13.TabIndex = 31
        Me.Button13.Text = "B登録"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(260, 680)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(150, 40)
        Me.Button14.TabIndex = 32
        Me.Button14.Text = "C登録"
        Me.Button14.UseVisualStyleBackColor = True
        Me.Button14.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 22)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(794, 64)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.Text = "創傷処置"
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton1.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "0 なし"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton2.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "1 あり"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Multiline = True
        Me.TextBox1.Location = New System.Drawing.Point(270, 14)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(510, 44)
        Me.TextBox1.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Controls.Add(Me.RadioButton4)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 90)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(794, 64)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.Text = "呼吸ケア"
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton3.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "0 なし"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'RadioButton4
        '
        Me.RadioButton4.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton4.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "1 あり"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.Multiline = True
        Me.TextBox2.Location = New System.Drawing.Point(270, 14)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(510, 44)
        Me.TextBox2.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton5)
        Me.GroupBox4.Controls.Add(Me.RadioButton6)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 158)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(794, 64)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.Text = "点滴ライン同時3本以上の管理"
        '
        'RadioButton5
        '
        Me.RadioButton5.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton5.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "0 なし"
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'RadioButton6
        '
        Me.RadioButton6.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton6.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "1 あり"
        Me.RadioButton6.UseVisualStyleBackColor = False
        '
        'TextBox3
        '
        Me.TextBox3.Multiline = True
        Me.TextBox3.Location = New System.Drawing.Point(270, 14)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(510, 44)
        Me.TextBox3.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton7)
        Me.GroupBox5.Controls.Add(Me.RadioButton8)
        Me.GroupBox5.Controls.Add(Me.TextBox4)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 226)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(794, 64)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.Text = "心電図モニターの管理"
        '
        'RadioButton7
        '
        Me.RadioButton7.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton7.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "0 なし"
        Me.RadioButton7.UseVisualStyleBackColor = False
        '
        'RadioButton8
        '
        Me.RadioButton8.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton8.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton8.TabIndex = 1
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "1 あり"
        Me.RadioButton8.UseVisualStyleBackColor = False
        '
        'TextBox4
        '
        Me.TextBox4.Multiline = True
        Me.TextBox4.Location = New System.Drawing.Point(270, 14)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(510, 44)
        Me.TextBox4.TabIndex = 2
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioButton9)
        Me.GroupBox6.Controls.Add(Me.RadioButton10)
        Me.GroupBox6.Controls.Add(Me.TextBox5)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 294)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(794, 64)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.Text = "シリンジポンプの管理"
        '
        'RadioButton9
        '
        Me.RadioButton9.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton9.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton9.TabIndex = 0
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "0 なし"
        Me.RadioButton9.UseVisualStyleBackColor = False
        '
        'RadioButton10
        '
        Me.RadioButton10.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton10.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton10.TabIndex = 1
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "1 あり"
        Me.RadioButton10.UseVisualStyleBackColor = False
        '
        'TextBox5
        '
        Me.TextBox5.Multiline = True
        Me.TextBox5.Location = New System.Drawing.Point(270, 14)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(510, 44)
        Me.TextBox5.TabIndex = 2
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RadioButton11)
        Me.GroupBox7.Controls.Add(Me.RadioButton12)
        Me.GroupBox7.Controls.Add(Me.TextBox6)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 362)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(794, 64)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.Text = "輸血や血液製剤の管理"
        '
        'RadioButton11
        '
        Me.RadioButton11.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton11.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton11.TabIndex = 0
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "0 なし"
        Me.RadioButton11.UseVisualStyleBackColor = False
        '
        'RadioButton12
        '
        Me.RadioButton12.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton12.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton12.TabIndex = 1
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "1 あり"
        Me.RadioButton12.UseVisualStyleBackColor = False
        '
        'TextBox6
        '
        Me.TextBox6.Multiline = True
        Me.TextBox6.Location = New System.Drawing.Point(270, 14)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(510, 44)
        Me.TextBox6.TabIndex = 2
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RadioButton13)
        Me.GroupBox8.Controls.Add(Me.RadioButton14)
        Me.GroupBox8.Controls.Add(Me.TextBox7)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 430)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(794, 64)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.Text = "専門的な治療・処置"
        '
        'RadioButton13
        '
        Me.RadioButton13.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton13.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton13.TabIndex = 0
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "0 なし"
        Me.RadioButton13.UseVisualStyleBackColor = False
        '
        'RadioButton14
        '
        Me.RadioButton14.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton14.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton14.TabIndex = 1
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "2 あり"
        Me.RadioButton14.UseVisualStyleBackColor = False
        '
        'TextBox7
        '
        Me.TextBox7.Multiline = True
        Me.TextBox7.Location = New System.Drawing.Point(270, 14)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(510, 44)
        Me.TextBox7.TabIndex = 2
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RadioButton15)
        Me.GroupBox9.Controls.Add(Me.RadioButton16)
        Me.GroupBox9.Controls.Add(Me.TextBox8)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 498)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(794, 64)
        Me.GroupBox9.TabIndex = 7
        Me.GroupBox9.Text = "救急搬送後の入院"
        '
        'RadioButton15
        '
        Me.RadioButton15.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton15.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton15.TabIndex = 0
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "0 なし"
        Me.RadioButton15.UseVisualStyleBackColor = False
        '
        'RadioButton16
        '
        Me.RadioButton16.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.RadioButton16.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton16.TabIndex = 1
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "2 あり"
        Me.RadioButton16.UseVisualStyleBackColor = False
        '
        'TextBox8
        '
        Me.TextBox8.Multiline = True
        Me.TextBox8.Location = New System.Drawing.Point(270, 14)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(510, 44)
        Me.TextBox8.TabIndex = 2
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.RadioButton17)
        Me.GroupBox11.Controls.Add(Me.RadioButton18)
        Me.GroupBox11.Controls.Add(Me.RadioButton19)
        Me.GroupBox11.Controls.Add(Me.TextBox9)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 22)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.Text = "寝返り"
        '
        'RadioButton17
        '
        Me.RadioButton17.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton17.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton17.TabIndex = 0
        Me.RadioButton17.TabStop = True
        Me.RadioButton17.Text = "0 できる"
        Me.RadioButton17.UseVisualStyleBackColor = False
        '
        'RadioButton18
        '
        Me.RadioButton18.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton18.Location = New System.Drawing.Point(208, 24)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton18.TabIndex = 1
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.Text = "1 何かにつかまればできる"
        Me.RadioButton18.UseVisualStyleBackColor = False
        '
        'RadioButton19
        '
        Me.RadioButton19.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton19.Location = New System.Drawing.Point(404, 24)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton19.TabIndex = 2
        Me.RadioButton19.TabStop = True
        Me.RadioButton19.Text = "2 できない"
        Me.RadioButton19.UseVisualStyleBackColor = False
        '
        'TextBox9
        '
        Me.TextBox9.Multiline = True
        Me.TextBox9.Location = New System.Drawing.Point(600, 14)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(180, 52)
        Me.TextBox9.TabIndex = 3
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.RadioButton20)
        Me.GroupBox12.Controls.Add(Me.RadioButton21)
        Me.GroupBox12.Controls.Add(Me.RadioButton22)
        Me.GroupBox12.Controls.Add(Me.TextBox10)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 99)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.Text = "移乗"
        '
        'RadioButton20
        '
        Me.RadioButton20.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton20.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton20.TabIndex = 0
        Me.RadioButton20.TabStop = True
        Me.RadioButton20.Text = "0 介助なし"
        Me.RadioButton20.UseVisualStyleBackColor = False
        '
        'RadioButton21
        '
        Me.RadioButton21.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton21.Location = New System.Drawing.Point(208, 24)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton21.TabIndex = 1
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.Text = "1 一部介助"
        Me.RadioButton21.UseVisualStyleBackColor = False
        '
        'RadioButton22
        '
        Me.RadioButton22.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton22.Location = New System.Drawing.Point(404, 24)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton22.TabIndex = 2
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "2 全介助"
        Me.RadioButton22.UseVisualStyleBackColor = False
        '
        'TextBox10
        '
        Me.TextBox10.Multiline = True
        Me.TextBox10.Location = New System.Drawing.Point(600, 14)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(180, 52)
        Me.TextBox10.TabIndex = 3
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.RadioButton23)
        Me.GroupBox13.Controls.Add(Me.RadioButton24)
        Me.GroupBox13.Controls.Add(Me.TextBox11)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.Text = "口腔清潔"
        '
        'RadioButton23
        '
        Me.RadioButton23.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton23.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton23.TabIndex = 0
        Me.RadioButton23.TabStop = True
        Me.RadioButton23.Text = "0 介助なし"
        Me.RadioButton23.UseVisualStyleBackColor = False
        '
        'RadioButton24
        '
        Me.RadioButton24.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton24.Location = New System.Drawing.Point(208, 24)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton24.TabIndex = 1
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "1 介助あり"
        Me.RadioButton24.UseVisualStyleBackColor = False
        '
        'TextBox11
        '
        Me.TextBox11.Multiline = True
        Me.TextBox11.Location = New System.Drawing.Point(600, 14)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(180, 52)
        Me.TextBox11.TabIndex = 2
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.RadioButton25)
        Me.GroupBox14.Controls.Add(Me.RadioButton26)
        Me.GroupBox14.Controls.Add(Me.RadioButton27)
        Me.GroupBox14.Controls.Add(Me.TextBox12)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 253)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.Text = "食事摂取"
        '
        'RadioButton25
        '
        Me.RadioButton25.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton25.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton25.TabIndex = 0
        Me.RadioButton25.TabStop = True
        Me.RadioButton25.Text = "0 介助なし"
        Me.RadioButton25.UseVisualStyleBackColor = False
        '
        'RadioButton26
        '
        Me.RadioButton26.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton26.Location = New System.Drawing.Point(208, 24)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton26.TabIndex = 1
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "1 一部介助"
        Me.RadioButton26.UseVisualStyleBackColor = False
        '
        'RadioButton27
        '
        Me.RadioButton27.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton27.Location = New System.Drawing.Point(404, 24)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton27.TabIndex = 2
        Me.RadioButton27.TabStop = True
        Me.RadioButton27.Text = "2 全介助"
        Me.RadioButton27.UseVisualStyleBackColor = False
        '
        'TextBox12
        '
        Me.TextBox12.Multiline = True
        Me.TextBox12.Location = New System.Drawing.Point(600, 14)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(180, 52)
        Me.TextBox12.TabIndex = 3
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RadioButton28)
        Me.GroupBox15.Controls.Add(Me.RadioButton29)
        Me.GroupBox15.Controls.Add(Me.RadioButton30)
        Me.GroupBox15.Controls.Add(Me.TextBox13)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 330)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.Text = "衣服の着脱"
        '
        'RadioButton28
        '
        Me.RadioButton28.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton28.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton28.TabIndex = 0
        Me.RadioButton28.TabStop = True
        Me.RadioButton28.Text = "0 介助なし"
        Me.RadioButton28.UseVisualStyleBackColor = False
        '
        'RadioButton29
        '
        Me.RadioButton29.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton29.Location = New System.Drawing.Point(208, 24)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton29.TabIndex = 1
        Me.RadioButton29.TabStop = True
        Me.RadioButton29.Text = "1 一部介助"
        Me.RadioButton29.UseVisualStyleBackColor = False
        '
        'RadioButton30
        '
        Me.RadioButton30.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton30.Location = New System.Drawing.Point(404, 24)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton30.TabIndex = 2
        Me.RadioButton30.TabStop = True
        Me.RadioButton30.Text = "2 全介助"
        Me.RadioButton30.UseVisualStyleBackColor = False
        '
        'TextBox13
        '
        Me.TextBox13.Multiline = True
        Me.TextBox13.Location = New System.Drawing.Point(600, 14)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(180, 52)
        Me.TextBox13.TabIndex = 3
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.RadioButton31)
        Me.GroupBox16.Controls.Add(Me.RadioButton32)
        Me.GroupBox16.Controls.Add(Me.TextBox14)
        Me.GroupBox16.Location = New System.Drawing.Point(8, 407)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox16.TabIndex = 5
        Me.GroupBox16.Text = "危険行動"
        '
        'RadioButton31
        '
        Me.RadioButton31.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton31.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton31.TabIndex = 0
        Me.RadioButton31.TabStop = True
        Me.RadioButton31.Text = "0 ない"
        Me.RadioButton31.UseVisualStyleBackColor = False
        '
        'RadioButton32
        '
        Me.RadioButton32.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton32.Location = New System.Drawing.Point(208, 24)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton32.TabIndex = 1
        Me.RadioButton32.TabStop = True
        Me.RadioButton32.Text = "2 ある"
        Me.RadioButton32.UseVisualStyleBackColor = False
        '
        'TextBox14
        '
        Me.TextBox14.Multiline = True
        Me.TextBox14.Location = New System.Drawing.Point(600, 14)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(180, 52)
        Me.TextBox14.TabIndex = 2
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.RadioButton33)
        Me.GroupBox17.Controls.Add(Me.RadioButton34)
        Me.GroupBox17.Controls.Add(Me.TextBox15)
        Me.GroupBox17.Location = New System.Drawing.Point(8, 484)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox17.TabIndex = 6
        Me.GroupBox17.Text = "診療・療養上の指示が通じる"
        '
        'RadioButton33
        '
        Me.RadioButton33.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton33.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton33.TabIndex = 0
        Me.RadioButton33.TabStop = True
        Me.RadioButton33.Text = "0 はい"
        Me.RadioButton33.UseVisualStyleBackColor = False
        '
        'RadioButton34
        '
        Me.RadioButton34.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.RadioButton34.Location = New System.Drawing.Point(208, 24)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(190, 24)
        Me.RadioButton34.TabIndex = 1
        Me.RadioButton34.TabStop = True
        Me.RadioButton34.Text = "1 いいえ"
        Me.RadioButton34.UseVisualStyleBackColor = False
        '
        'TextBox15
        '
        Me.TextBox15.Multiline = True
        Me.TextBox15.Location = New System.Drawing.Point(600, 14)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(180, 52)
        Me.TextBox15.TabIndex = 2
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.RadioButton35)
        Me.GroupBox19.Controls.Add(Me.RadioButton36)
        Me.GroupBox19.Controls.Add(Me.TextBox16)
        Me.GroupBox19.Location = New System.Drawing.Point(8, 22)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox19.TabIndex = 0
        Me.GroupBox19.Text = "開頭手術"
        '
        'RadioButton35
        '
        Me.RadioButton35.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton35.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton35.TabIndex = 0
        Me.RadioButton35.TabStop = True
        Me.RadioButton35.Text = "0 なし"
        Me.RadioButton35.UseVisualStyleBackColor = False
        '
        'RadioButton36
        '
        Me.RadioButton36.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton36.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton36.TabIndex = 1
        Me.RadioButton36.TabStop = True
        Me.RadioButton36.Text = "1 あり"
        Me.RadioButton36.UseVisualStyleBackColor = False
        '
        'TextBox16
        '
        Me.TextBox16.Multiline = True
        Me.TextBox16.Location = New System.Drawing.Point(270, 14)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(510, 52)
        Me.TextBox16.TabIndex = 2
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.RadioButton37)
        Me.GroupBox20.Controls.Add(Me.RadioButton38)
        Me.GroupBox20.Controls.Add(Me.TextBox17)
        Me.GroupBox20.Location = New System.Drawing.Point(8, 99)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox20.TabIndex = 1
        Me.GroupBox20.Text = "開胸手術"
        '
        'RadioButton37
        '
        Me.RadioButton37.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton37.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton37.TabIndex = 0
        Me.RadioButton37.TabStop = True
        Me.RadioButton37.Text = "0 なし"
        Me.RadioButton37.UseVisualStyleBackColor = False
        '
        'RadioButton38
        '
        Me.RadioButton38.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton38.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton38.Name = "RadioButton38"
        Me.RadioButton38.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton38.TabIndex = 1
        Me.RadioButton38.TabStop = True
        Me.RadioButton38.Text = "1 あり"
        Me.RadioButton38.UseVisualStyleBackColor = False
        '
        'TextBox17
        '
        Me.TextBox17.Multiline = True
        Me.TextBox17.Location = New System.Drawing.Point(270, 14)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(510, 52)
        Me.TextBox17.TabIndex = 2
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.RadioButton39)
        Me.GroupBox21.Controls.Add(Me.RadioButton40)
        Me.GroupBox21.Controls.Add(Me.TextBox18)
        Me.GroupBox21.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox21.TabIndex = 2
        Me.GroupBox21.Text = "開腹手術"
        '
        'RadioButton39
        '
        Me.RadioButton39.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton39.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton39.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton39.TabIndex = 0
        Me.RadioButton39.TabStop = True
        Me.RadioButton39.Text = "0 なし"
        Me.RadioButton39.UseVisualStyleBackColor = False
        '
        'RadioButton40
        '
        Me.RadioButton40.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton40.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton40.Name = "RadioButton40"
        Me.RadioButton40.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton40.TabIndex = 1
        Me.RadioButton40.TabStop = True
        Me.RadioButton40.Text = "1 あり"
        Me.RadioButton40.UseVisualStyleBackColor = False
        '
        'TextBox18
        '
        Me.TextBox18.Multiline = True
        Me.TextBox18.Location = New System.Drawing.Point(270, 14)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(510, 52)
        Me.TextBox18.TabIndex = 2
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.RadioButton41)
        Me.GroupBox22.Controls.Add(Me.RadioButton42)
        Me.GroupBox22.Controls.Add(Me.TextBox19)
        Me.GroupBox22.Location = New System.Drawing.Point(8, 253)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox22.TabIndex = 3
        Me.GroupBox22.Text = "骨の手術"
        '
        'RadioButton41
        '
        Me.RadioButton41.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton41.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton41.Name = "RadioButton41"
        Me.RadioButton41.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton41.TabIndex = 0
        Me.RadioButton41.TabStop = True
        Me.RadioButton41.Text = "0 なし"
        Me.RadioButton41.UseVisualStyleBackColor = False
        '
        'RadioButton42
        '
        Me.RadioButton42.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton42.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton42.Name = "RadioButton42"
        Me.RadioButton42.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton42.TabIndex = 1
        Me.RadioButton42.TabStop = True
        Me.RadioButton42.Text = "1 あり"
        Me.RadioButton42.UseVisualStyleBackColor = False
        '
        'TextBox19
        '
        Me.TextBox19.Multiline = True
        Me.TextBox19.Location = New System.Drawing.Point(270, 14)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(510, 52)
        Me.TextBox19.TabIndex = 2
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.RadioButton43)
        Me.GroupBox23.Controls.Add(Me.RadioButton44)
        Me.GroupBox23.Controls.Add(Me.TextBox20)
        Me.GroupBox23.Location = New System.Drawing.Point(8, 330)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox23.TabIndex = 4
        Me.GroupBox23.Text = "胸腔鏡・腹腔鏡手術"
        '
        'RadioButton43
        '
        Me.RadioButton43.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton43.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton43.Name = "RadioButton43"
        Me.RadioButton43.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton43.TabIndex = 0
        Me.RadioButton43.TabStop = True
        Me.RadioButton43.Text = "0 なし"
        Me.RadioButton43.UseVisualStyleBackColor = False
        '
        'RadioButton44
        '
        Me.RadioButton44.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton44.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton44.Name = "RadioButton44"
        Me.RadioButton44.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton44.TabIndex = 1
        Me.RadioButton44.TabStop = True
        Me.RadioButton44.Text = "1 あり"
        Me.RadioButton44.UseVisualStyleBackColor = False
        '
        'TextBox20
        '
        Me.TextBox20.Multiline = True
        Me.TextBox20.Location = New System.Drawing.Point(270, 14)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(510, 52)
        Me.TextBox20.TabIndex = 2
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.RadioButton45)
        Me.GroupBox24.Controls.Add(Me.RadioButton46)
        Me.GroupBox24.Controls.Add(Me.TextBox21)
        Me.GroupBox24.Location = New System.Drawing.Point(8, 407)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox24.TabIndex = 5
        Me.GroupBox24.Text = "全身麻酔・脊椎麻酔の手術"
        '
        'RadioButton45
        '
        Me.RadioButton45.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton45.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton45.Name = "RadioButton45"
        Me.RadioButton45.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton45.TabIndex = 0
        Me.RadioButton45.TabStop = True
        Me.RadioButton45.Text = "0 なし"
        Me.RadioButton45.UseVisualStyleBackColor = False
        '
        'RadioButton46
        '
        Me.RadioButton46.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton46.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton46.Name = "RadioButton46"
        Me.RadioButton46.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton46.TabIndex = 1
        Me.RadioButton46.TabStop = True
        Me.RadioButton46.Text = "1 あり"
        Me.RadioButton46.UseVisualStyleBackColor = False
        '
        'TextBox21
        '
        Me.TextBox21.Multiline = True
        Me.TextBox21.Location = New System.Drawing.Point(270, 14)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(510, 52)
        Me.TextBox21.TabIndex = 2
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.RadioButton47)
        Me.GroupBox25.Controls.Add(Me.RadioButton48)
        Me.GroupBox25.Controls.Add(Me.TextBox22)
        Me.GroupBox25.Location = New System.Drawing.Point(8, 484)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox25.TabIndex = 6
        Me.GroupBox25.Text = "救命等に係る内科的治療"
        '
        'RadioButton47
        '
        Me.RadioButton47.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton47.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton47.Name = "RadioButton47"
        Me.RadioButton47.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton47.TabIndex = 0
        Me.RadioButton47.TabStop = True
        Me.RadioButton47.Text = "0 なし"
        Me.RadioButton47.UseVisualStyleBackColor = False
        '
        'RadioButton48
        '
        Me.RadioButton48.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.RadioButton48.Location = New System.Drawing.Point(138, 24)
        Me.RadioButton48.Name = "RadioButton48"
        Me.RadioButton48.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton48.TabIndex = 1
        Me.RadioButton48.TabStop = True
        Me.RadioButton48.Text = "1 あり"
        Me.RadioButton48.UseVisualStyleBackColor = False
        '
        'TextBox22
        '
        Me.TextBox22.Multiline = True
        Me.TextBox22.Location = New System.Drawing.Point(270, 14)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(510, 52)
        Me.TextBox22.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.MonthCalendar1)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.ListView8)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TextBox33)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.TextBox34)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.ComboBox5)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.ComboBox6)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.TextBox35)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.ComboBox7)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.DateTimePicker5)
        Me.Panel1.Controls.Add(Me.Button37)
        Me.Panel1.Controls.Add(Me.Button24)
        Me.Panel1.Controls.Add(Me.Button38)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(6, 446)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(324, 380)
        Me.Panel1.TabIndex = 24
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(6, 68)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 0
        Me.MonthCalendar1.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 15)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "入院登録"
        '
        'ListView8
        '
        Me.ListView8.Location = New System.Drawing.Point(214, 4)
        Me.ListView8.MultiSelect = False
        Me.ListView8.Name = "ListView8"
        Me.ListView8.Size = New System.Drawing.Size(100, 28)
        Me.ListView8.TabIndex = 2
        Me.ListView8.UseCompatibleStateImageBehavior = False
        Me.ListView8.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 15)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "入院日"
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(100, 40)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(110, 22)
        Me.TextBox33.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 81)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 15)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "退院予定日"
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(100, 77)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(110, 22)
        Me.TextBox34.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 118)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(37, 15)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "病棟"
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(100, 114)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(160, 23)
        Me.ComboBox5.TabIndex = 8
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 152)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 15)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "病室"
        '
        'ComboBox6
        '
        Me.ComboBox6.Location = New System.Drawing.Point(100, 148)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(100, 23)
        Me.ComboBox6.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 186)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 15)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "転棟歴"
        '
        'TextBox35
        '
        Me.TextBox35.Multiline = True
        Me.TextBox35.Location = New System.Drawing.Point(100, 182)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox35.Size = New System.Drawing.Size(214, 80)
        Me.TextBox35.TabIndex = 12
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 272)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 15)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "転棟前病棟"
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(100, 268)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(160, 23)
        Me.ComboBox7.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 306)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 15)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "転棟日"
        '
        'DateTimePicker5
        '
        Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker5.Location = New System.Drawing.Point(100, 302)
        Me.DateTimePicker5.Name = "DateTimePicker5"
        Me.DateTimePicker5.Size = New System.Drawing.Size(120, 22)
        Me.DateTimePicker5.TabIndex = 16
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(226, 298)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(88, 34)
        Me.Button37.TabIndex = 17
        Me.Button37.Text = "転棟追加"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(6, 338)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(80, 36)
        Me.Button24.TabIndex = 18
        Me.Button24.Text = "並替"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(180, 334)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(134, 40)
        Me.Button38.TabIndex = 19
        Me.Button38.Text = "患者登録"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.CustomFormat = "yyyy/MM"
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker3.Location = New System.Drawing.Point(6, 8)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(110, 22)
        Me.DateTimePicker3.TabIndex = 0
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(122, 2)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(60, 34)
        Me.Button20.TabIndex = 1
        Me.Button20.Text = "前月"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(188, 2)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(60, 34)
        Me.Button19.TabIndex = 2
        Me.Button19.Text = "表示"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(254, 2)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(60, 34)
        Me.Button21.TabIndex = 3
        Me.Button21.Text = "翌月"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(320, 2)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(60, 34)
        Me.Button42.TabIndex = 4
        Me.Button42.Text = "今月"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(420, 2)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(60, 34)
        Me.Button22.TabIndex = 5
        Me.Button22.Text = "印刷"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(486, 2)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(60, 34)
        Me.Button23.TabIndex = 6
        Me.Button23.Text = "終了"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'ListView5
        '
        Me.ListView5.Location = New System.Drawing.Point(6, 40)
        Me.ListView5.MultiSelect = False
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(1244, 786)
        Me.ListView5.TabIndex = 7
        Me.ListView5.UseCompatibleStateImageBehavior = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 15)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "病棟"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(48, 8)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(150, 23)
        Me.ComboBox4.TabIndex = 1
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.CustomFormat = "yyyy/MM"
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker4.Location = New System.Drawing.Point(204, 8)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(100, 22)
        Me.DateTimePicker4.TabIndex = 2
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(310, 2)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(60, 34)
        Me.Button33.TabIndex = 3
        Me.Button33.Text = "前月"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(376, 2)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(60, 34)
        Me.Button34.TabIndex = 4
        Me.Button34.Text = "翌月"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(442, 2)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(60, 34)
        Me.Button28.TabIndex = 5
        Me.Button28.Text = "今月"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(520, 2)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(110, 34)
        Me.Button31.TabIndex = 6
        Me.Button31.Text = "病棟別集計"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(636, 2)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(110, 34)
        Me.Button32.TabIndex = 7
        Me.Button32.Text = "全病棟集計"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(780, 2)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(60, 34)
        Me.Button40.TabIndex = 8
        Me.Button40.Text = "印刷"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(846, 2)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(60, 34)
        Me.Button29.TabIndex = 9
        Me.Button29.Text = "終了"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 15)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "病棟別"
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(64, 38)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(76, 34)
        Me.Button25.TabIndex = 11
        Me.Button25.Text = "再集計"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(160, 46)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 15)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "全病棟"
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(218, 38)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(76, 34)
        Me.Button30.TabIndex = 13
        Me.Button30.Text = "再集計"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(320, 46)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 15)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "表示"
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(362, 38)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(76, 34)
        Me.Button26.TabIndex = 15
        Me.Button26.Text = "集計表"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(444, 38)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(76, 34)
        Me.Button27.TabIndex = 16
        Me.Button27.Text = "対象者"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'ListView6
        '
        Me.ListView6.Location = New System.Drawing.Point(6, 76)
        Me.ListView6.MultiSelect = False
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(1244, 750)
        Me.ListView6.TabIndex = 17
        Me.ListView6.UseCompatibleStateImageBehavior = False
        '
        'ListView7
        '
        Me.ListView7.Location = New System.Drawing.Point(6, 76)
        Me.ListView7.MultiSelect = False
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(1244, 750)
        Me.ListView7.TabIndex = 18
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1264, 862)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "Form1"
        Me.Text = "看護必要度管理"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton31 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton32 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton33 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton36 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton37 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton38 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton39 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton40 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton41 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton42 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton43 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton44 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton45 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton46 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton47 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton48 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
End Class
