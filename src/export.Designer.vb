<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class export
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.D1 = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.D2 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.PB1 = New System.Windows.Forms.ProgressBar
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.D3 = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.D4 = New System.Windows.Forms.DateTimePicker
        Me.DG1 = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.d5 = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.d6 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.d7 = New System.Windows.Forms.DateTimePicker
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.od = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.D1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.D2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PB1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(976, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "استيراد البيانات"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(10, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "من"
        '
        'D1
        '
        Me.D1.CustomFormat = "yyyy/MM/dd"
        Me.D1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.D1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.D1.Location = New System.Drawing.Point(56, 22)
        Me.D1.Name = "D1"
        Me.D1.Size = New System.Drawing.Size(115, 24)
        Me.D1.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(180, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "الي"
        '
        'D2
        '
        Me.D2.CustomFormat = "yyyy/MM/dd"
        Me.D2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.D2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.D2.Location = New System.Drawing.Point(226, 22)
        Me.D2.Name = "D2"
        Me.D2.Size = New System.Drawing.Size(115, 24)
        Me.D2.TabIndex = 4
        '
        'RadioButton1
        '
        Me.RadioButton1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RadioButton1.Location = New System.Drawing.Point(350, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Size = New System.Drawing.Size(110, 24)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.Text = "كل العاملين"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RadioButton2.Location = New System.Drawing.Point(466, 22)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(70, 24)
        Me.RadioButton2.TabIndex = 6
        Me.RadioButton2.Text = "عامل"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(540, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox1.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(750, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 36)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "استيراد"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(856, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.BackColor = System.Drawing.Color.SkyBlue
        Me.Label2.Size = New System.Drawing.Size(110, 36)
        Me.Label2.TabIndex = 9
        '
        'PB1
        '
        Me.PB1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PB1.Location = New System.Drawing.Point(10, 54)
        Me.PB1.Name = "PB1"
        Me.PB1.Visible = False
        Me.PB1.Size = New System.Drawing.Size(560, 20)
        Me.PB1.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(580, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.BackColor = System.Drawing.Color.SkyBlue
        Me.Label12.Size = New System.Drawing.Size(386, 23)
        Me.Label12.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(12, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 23)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "العامل"
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(88, 96)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox2.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(320, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 23)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "من"
        '
        'D3
        '
        Me.D3.CustomFormat = "yyyy/MM/dd"
        Me.D3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.D3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.D3.Location = New System.Drawing.Point(366, 96)
        Me.D3.Name = "D3"
        Me.D3.Size = New System.Drawing.Size(115, 24)
        Me.D3.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(490, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 23)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "الي"
        '
        'D4
        '
        Me.D4.CustomFormat = "yyyy/MM/dd"
        Me.D4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.D4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.D4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.D4.Location = New System.Drawing.Point(536, 96)
        Me.D4.Name = "D4"
        Me.D4.Size = New System.Drawing.Size(115, 24)
        Me.D4.TabIndex = 17
        '
        'DG1
        '
        Me.DG1.AllowUserToAddRows = False
        Me.DG1.AllowUserToDeleteRows = False
        Me.DG1.AllowUserToResizeRows = False
        Me.DG1.BackgroundColor = System.Drawing.Color.SkyBlue
        Me.DG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG1.RowHeadersVisible = False
        Me.DG1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DG1.Location = New System.Drawing.Point(12, 126)
        Me.DG1.Name = "DG1"
        Me.DG1.Size = New System.Drawing.Size(976, 330)
        Me.DG1.TabIndex = 18
        '
        'GroupBox2
        '
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.d5)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.d6)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.RadioButton7)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button13)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 462)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(480, 120)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.Text = "تسجيل و تعديل البصمه"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(10, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 23)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "التاريخ"
        '
        'd5
        '
        Me.d5.CustomFormat = "yyyy/MM/dd"
        Me.d5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.d5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.d5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.d5.Location = New System.Drawing.Point(76, 20)
        Me.d5.Name = "d5"
        Me.d5.Size = New System.Drawing.Size(115, 24)
        Me.d5.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(200, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 23)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "الوقت"
        '
        'd6
        '
        Me.d6.CustomFormat = "tt hh:mm"
        Me.d6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.d6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.d6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.d6.ShowUpDown = True
        Me.d6.Location = New System.Drawing.Point(266, 20)
        Me.d6.Name = "d6"
        Me.d6.Size = New System.Drawing.Size(100, 24)
        Me.d6.TabIndex = 23
        '
        'RadioButton3
        '
        Me.RadioButton3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RadioButton3.Location = New System.Drawing.Point(10, 50)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Size = New System.Drawing.Size(70, 24)
        Me.RadioButton3.TabIndex = 24
        Me.RadioButton3.Text = "حضور"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RadioButton4.Location = New System.Drawing.Point(86, 50)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(80, 24)
        Me.RadioButton4.TabIndex = 25
        Me.RadioButton4.Text = "انصراف"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RadioButton5.Location = New System.Drawing.Point(172, 50)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(70, 24)
        Me.RadioButton5.TabIndex = 26
        Me.RadioButton5.Text = "أجازة"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RadioButton6.Location = New System.Drawing.Point(248, 50)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(100, 24)
        Me.RadioButton6.TabIndex = 27
        Me.RadioButton6.Text = "غياب بإذن"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RadioButton7.Location = New System.Drawing.Point(354, 50)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(120, 24)
        Me.RadioButton7.TabIndex = 28
        Me.RadioButton7.Text = "غياب بدون إذن"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(10, 80)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 32)
        Me.Button3.TabIndex = 29
        Me.Button3.Text = "اضافه"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button4.Location = New System.Drawing.Point(96, 80)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 32)
        Me.Button4.TabIndex = 30
        Me.Button4.Text = "تعديل"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(182, 80)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 32)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "حذف"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button13.Location = New System.Drawing.Point(268, 80)
        Me.Button13.Name = "Button13"
        Me.Button13.Visible = False
        Me.Button13.Size = New System.Drawing.Size(100, 32)
        Me.Button13.TabIndex = 32
        Me.Button13.Text = "عدد الساعات"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(500, 466)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 23)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "الورديه"
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(576, 466)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(160, 24)
        Me.ComboBox3.TabIndex = 34
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button8.Location = New System.Drawing.Point(742, 462)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(140, 32)
        Me.Button8.TabIndex = 35
        Me.Button8.Text = "استكمال الورديه"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(500, 500)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 23)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "التاريخ"
        '
        'd7
        '
        Me.d7.CustomFormat = "yyyy/MM/dd"
        Me.d7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.d7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.d7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.d7.Location = New System.Drawing.Point(576, 500)
        Me.d7.Name = "d7"
        Me.d7.Size = New System.Drawing.Size(115, 24)
        Me.d7.TabIndex = 37
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button6.Location = New System.Drawing.Point(700, 496)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 32)
        Me.Button6.TabIndex = 38
        Me.Button6.Text = "اجازه للجميع"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button16.Location = New System.Drawing.Point(826, 496)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(120, 32)
        Me.Button16.TabIndex = 39
        Me.Button16.Text = "الغاء الاجازه"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(500, 534)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 23)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "فترة الحساب"
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(596, 534)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(160, 24)
        Me.ComboBox4.TabIndex = 41
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button9.Location = New System.Drawing.Point(762, 530)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(120, 32)
        Me.Button9.TabIndex = 42
        Me.Button9.Text = "حفظ فترة الحساب"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button10.Location = New System.Drawing.Point(888, 530)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(100, 32)
        Me.Button10.TabIndex = 43
        Me.Button10.Text = "فتره جديده"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button5.Location = New System.Drawing.Point(12, 590)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(110, 36)
        Me.Button5.TabIndex = 44
        Me.Button5.Text = "حذف المحدد"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button15.Location = New System.Drawing.Point(128, 590)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(130, 36)
        Me.Button15.TabIndex = 45
        Me.Button15.Text = "تحديد الكل للحذف"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button14.Location = New System.Drawing.Point(264, 590)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(130, 36)
        Me.Button14.TabIndex = 46
        Me.Button14.Text = "تحديد الكل للفتره"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button7.Location = New System.Drawing.Point(400, 590)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(140, 36)
        Me.Button7.TabIndex = 47
        Me.Button7.Text = "اعادة ضبط الورديات"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button12.Location = New System.Drawing.Point(546, 590)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(90, 36)
        Me.Button12.TabIndex = 48
        Me.Button12.Text = "اكسيل"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button11.Location = New System.Drawing.Point(642, 590)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(90, 36)
        Me.Button11.TabIndex = 49
        Me.Button11.Text = "طباعه"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button17.Location = New System.Drawing.Point(906, 590)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(82, 36)
        Me.Button17.TabIndex = 50
        Me.Button17.Text = "إغلاق"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'od
        '
        Me.od.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        '
        'export
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.ClientSize = New System.Drawing.Size(1000, 636)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.d7)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DG1)
        Me.Controls.Add(Me.D4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.D3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "export"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "استيراد وضبط الحضور و الانصراف"
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).EndInit()
        AddHandler Me.Button1.Click, AddressOf Button1_Click
        AddHandler Me.ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        AddHandler Me.D3.ValueChanged, AddressOf D3_ValueChanged
        AddHandler Me.GroupBox2.Enter, AddressOf GroupBox2_Enter
        AddHandler Me.DG1.CellContentClick, AddressOf DG1_CellContentClick
        AddHandler Me.DG1.RowEnter, AddressOf DG1_RowEnter
        AddHandler Me.Button2.Click, AddressOf Button2_Click
        AddHandler Me.Button3.Click, AddressOf Button3_Click
        AddHandler Me.Button4.Click, AddressOf Button4_Click
        AddHandler Me.Button5.Click, AddressOf Button5_Click
        AddHandler Me.Button6.Click, AddressOf Button6_Click
        AddHandler Me.Button7.Click, AddressOf Button7_Click
        AddHandler Me.Button8.Click, AddressOf Button8_Click
        AddHandler Me.Button9.Click, AddressOf Button9_Click
        AddHandler Me.Button10.Click, AddressOf Button10_Click
        AddHandler Me.Button11.Click, AddressOf Button11_Click
        AddHandler Me.Button12.Click, AddressOf Button12_Click
        AddHandler Me.Button13.Click, AddressOf Button13_Click
        AddHandler Me.Button14.Click, AddressOf Button14_Click
        AddHandler Me.Button15.Click, AddressOf Button15_Click
        AddHandler Me.Button16.Click, AddressOf Button16_Click
        AddHandler Me.Button17.Click, AddressOf Button17_Click
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
End Class
