<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form66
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form66))
        Me.cmd_cancel = New System.Windows.Forms.Button
        Me.cmd_ok = New System.Windows.Forms.Button
        Me.img_moving = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.text1 = New System.Windows.Forms.TextBox
        Me.ing_back = New System.Windows.Forms.PictureBox
        Me.lbl1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog
        Me.CommonDialog1Font = New System.Windows.Forms.FontDialog
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog
        CType(Me.img_moving, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ing_back, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_cancel
        '
        Me.cmd_cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_cancel.Location = New System.Drawing.Point(273, 144)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_cancel.Size = New System.Drawing.Size(73, 25)
        Me.cmd_cancel.TabIndex = 7
        Me.cmd_cancel.Text = "الغاء الامر"
        Me.cmd_cancel.UseVisualStyleBackColor = True
        '
        'cmd_ok
        '
        Me.cmd_ok.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_ok.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_ok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_ok.Location = New System.Drawing.Point(193, 144)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_ok.Size = New System.Drawing.Size(73, 25)
        Me.cmd_ok.TabIndex = 6
        Me.cmd_ok.Text = "موافق"
        Me.cmd_ok.UseVisualStyleBackColor = True
        '
        'img_moving
        '
        Me.img_moving.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_moving.Image = CType(resources.GetObject("img_moving.Image"), System.Drawing.Image)
        Me.img_moving.Location = New System.Drawing.Point(1, 98)
        Me.img_moving.Name = "img_moving"
        Me.img_moving.Size = New System.Drawing.Size(205, 8)
        Me.img_moving.TabIndex = 9
        Me.img_moving.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 35
        '
        'text1
        '
        Me.text1.AcceptsReturn = True
        Me.text1.BackColor = System.Drawing.SystemColors.Window
        Me.text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.text1.Font = New System.Drawing.Font("Wingdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.text1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.text1.Location = New System.Drawing.Point(17, 112)
        Me.text1.MaxLength = 10
        Me.text1.Name = "text1"
        Me.text1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(108)
        Me.text1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.text1.Size = New System.Drawing.Size(225, 22)
        Me.text1.TabIndex = 5
        '
        'ing_back
        '
        Me.ing_back.Cursor = System.Windows.Forms.Cursors.Default
        Me.ing_back.ErrorImage = CType(resources.GetObject("ing_back.ErrorImage"), System.Drawing.Image)
        Me.ing_back.Image = CType(resources.GetObject("ing_back.Image"), System.Drawing.Image)
        Me.ing_back.Location = New System.Drawing.Point(1, 0)
        Me.ing_back.Name = "ing_back"
        Me.ing_back.Size = New System.Drawing.Size(350, 105)
        Me.ing_back.TabIndex = 11
        Me.ing_back.TabStop = False
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl1.Location = New System.Drawing.Point(1, 200)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl1.Size = New System.Drawing.Size(185, 17)
        Me.lbl1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(249, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "كلمة السر"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'form66
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 184)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_ok)
        Me.Controls.Add(Me.img_moving)
        Me.Controls.Add(Me.text1)
        Me.Controls.Add(Me.ing_back)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "form66"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "كلمة السر"
        CType(Me.img_moving, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ing_back, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmd_cancel As System.Windows.Forms.Button
    Public WithEvents cmd_ok As System.Windows.Forms.Button
    Public WithEvents img_moving As System.Windows.Forms.PictureBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents text1 As System.Windows.Forms.TextBox
    Public WithEvents ing_back As System.Windows.Forms.PictureBox
    Public WithEvents lbl1 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CommonDialog1Print As System.Windows.Forms.PrintDialog
    Public WithEvents CommonDialog1Font As System.Windows.Forms.FontDialog
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Public WithEvents CommonDialog1Color As System.Windows.Forms.ColorDialog
End Class
