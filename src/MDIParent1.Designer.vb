<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.بياناتاساسيهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.بياناتاساسيهToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.بياناتالعاملينToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.بياناتالمستخدمينToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.بياناتالاداراتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.بياناتالوظائفToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تصفيرالبياناتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.الحضوروالانصرافToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تسجيلالحضورToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تسجيلالانصرافToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تسجيلغيابToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تقريرالساعاتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تسجيلخصوماتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تسجيلحوافزToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.حسابالمرتباتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.استيرادوضبطToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.جسابالمرتباتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.بياناتاساسيهToolStripMenuItem, Me.الحضوروالانصرافToolStripMenuItem, Me.PhtToolStripMenuItem, Me.حسابالمرتباتToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MenuStrip.Size = New System.Drawing.Size(933, 29)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'بياناتاساسيهToolStripMenuItem
        '
        Me.بياناتاساسيهToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.بياناتاساسيهToolStripMenuItem1, Me.بياناتالعاملينToolStripMenuItem, Me.بياناتالمستخدمينToolStripMenuItem, Me.بياناتالاداراتToolStripMenuItem, Me.بياناتالوظائفToolStripMenuItem, Me.تصفيرالبياناتToolStripMenuItem})
        Me.بياناتاساسيهToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.بياناتاساسيهToolStripMenuItem.Image = My.Resources.Resources.iconfinder_suitcase_red_10544
        Me.بياناتاساسيهToolStripMenuItem.Name = "بياناتاساسيهToolStripMenuItem"
        Me.بياناتاساسيهToolStripMenuItem.Size = New System.Drawing.Size(127, 25)
        Me.بياناتاساسيهToolStripMenuItem.Text = "بيانات اساسيه"
        '
        'بياناتاساسيهToolStripMenuItem1
        '
        Me.بياناتاساسيهToolStripMenuItem1.Name = "بياناتاساسيهToolStripMenuItem1"
        Me.بياناتاساسيهToolStripMenuItem1.Size = New System.Drawing.Size(200, 26)
        Me.بياناتاساسيهToolStripMenuItem1.Text = "بيانات اساسيه"
        '
        'بياناتالعاملينToolStripMenuItem
        '
        Me.بياناتالعاملينToolStripMenuItem.Name = "بياناتالعاملينToolStripMenuItem"
        Me.بياناتالعاملينToolStripMenuItem.Size = New System.Drawing.Size(200, 26)
        Me.بياناتالعاملينToolStripMenuItem.Text = "بيانات العاملين"
        '
        'بياناتالمستخدمينToolStripMenuItem
        '
        Me.بياناتالمستخدمينToolStripMenuItem.Name = "بياناتالمستخدمينToolStripMenuItem"
        Me.بياناتالمستخدمينToolStripMenuItem.Size = New System.Drawing.Size(200, 26)
        Me.بياناتالمستخدمينToolStripMenuItem.Text = "بيانات المستخدمين"
        '
        'بياناتالاداراتToolStripMenuItem
        '
        Me.بياناتالاداراتToolStripMenuItem.Name = "بياناتالاداراتToolStripMenuItem"
        Me.بياناتالاداراتToolStripMenuItem.Size = New System.Drawing.Size(200, 26)
        Me.بياناتالاداراتToolStripMenuItem.Text = "بيانات الادارات"
        '
        'بياناتالوظائفToolStripMenuItem
        '
        Me.بياناتالوظائفToolStripMenuItem.Name = "بياناتالوظائفToolStripMenuItem"
        Me.بياناتالوظائفToolStripMenuItem.Size = New System.Drawing.Size(200, 26)
        Me.بياناتالوظائفToolStripMenuItem.Text = "بيانات الوظائف"
        '
        'تصفيرالبياناتToolStripMenuItem
        '
        Me.تصفيرالبياناتToolStripMenuItem.Name = "تصفيرالبياناتToolStripMenuItem"
        Me.تصفيرالبياناتToolStripMenuItem.Size = New System.Drawing.Size(200, 26)
        Me.تصفيرالبياناتToolStripMenuItem.Text = "تصفير البيانات"
        '
        'الحضوروالانصرافToolStripMenuItem
        '
        Me.الحضوروالانصرافToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.تسجيلالحضورToolStripMenuItem, Me.تسجيلالانصرافToolStripMenuItem, Me.تسجيلغيابToolStripMenuItem, Me.تقريرالساعاتToolStripMenuItem})
        Me.الحضوروالانصرافToolStripMenuItem.Image = CType(resources.GetObject("الحضوروالانصرافToolStripMenuItem.Image"), System.Drawing.Image)
        Me.الحضوروالانصرافToolStripMenuItem.Name = "الحضوروالانصرافToolStripMenuItem"
        Me.الحضوروالانصرافToolStripMenuItem.Size = New System.Drawing.Size(128, 25)
        Me.الحضوروالانصرافToolStripMenuItem.Text = "الحضور و الانصراف"
        '
        'تسجيلالحضورToolStripMenuItem
        '
        Me.تسجيلالحضورToolStripMenuItem.Name = "تسجيلالحضورToolStripMenuItem"
        Me.تسجيلالحضورToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.تسجيلالحضورToolStripMenuItem.Text = "تسجيل الحضور"
        '
        'تسجيلالانصرافToolStripMenuItem
        '
        Me.تسجيلالانصرافToolStripMenuItem.Name = "تسجيلالانصرافToolStripMenuItem"
        Me.تسجيلالانصرافToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.تسجيلالانصرافToolStripMenuItem.Text = "تسجيل الانصراف"
        '
        'تسجيلغيابToolStripMenuItem
        '
        Me.تسجيلغيابToolStripMenuItem.Name = "تسجيلغيابToolStripMenuItem"
        Me.تسجيلغيابToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.تسجيلغيابToolStripMenuItem.Text = "تسجيل غياب"
        '
        'تقريرالساعاتToolStripMenuItem
        '
        Me.تقريرالساعاتToolStripMenuItem.Name = "تقريرالساعاتToolStripMenuItem"
        Me.تقريرالساعاتToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.تقريرالساعاتToolStripMenuItem.Text = "تقرير الساعات"
        '
        'PhtToolStripMenuItem
        '
        Me.PhtToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.تسجيلخصوماتToolStripMenuItem, Me.تسجيلحوافزToolStripMenuItem})
        Me.PhtToolStripMenuItem.Image = CType(resources.GetObject("PhtToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PhtToolStripMenuItem.Name = "PhtToolStripMenuItem"
        Me.PhtToolStripMenuItem.Size = New System.Drawing.Size(120, 25)
        Me.PhtToolStripMenuItem.Text = "حوافز و خصومات"
        '
        'تسجيلخصوماتToolStripMenuItem
        '
        Me.تسجيلخصوماتToolStripMenuItem.Name = "تسجيلخصوماتToolStripMenuItem"
        Me.تسجيلخصوماتToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.تسجيلخصوماتToolStripMenuItem.Text = "تسجيل خصومات"
        '
        'تسجيلحوافزToolStripMenuItem
        '
        Me.تسجيلحوافزToolStripMenuItem.Name = "تسجيلحوافزToolStripMenuItem"
        Me.تسجيلحوافزToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.تسجيلحوافزToolStripMenuItem.Text = "تسجيل حوافز"
        '
        'حسابالمرتباتToolStripMenuItem
        '
        Me.حسابالمرتباتToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.استيرادوضبطToolStripMenuItem, Me.جسابالمرتباتToolStripMenuItem})
        Me.حسابالمرتباتToolStripMenuItem.Image = CType(resources.GetObject("حسابالمرتباتToolStripMenuItem.Image"), System.Drawing.Image)
        Me.حسابالمرتباتToolStripMenuItem.Name = "حسابالمرتباتToolStripMenuItem"
        Me.حسابالمرتباتToolStripMenuItem.Size = New System.Drawing.Size(109, 25)
        Me.حسابالمرتباتToolStripMenuItem.Text = "حساب المرتبات"
        '
        'استيرادوضبطToolStripMenuItem
        '
        Me.استيرادوضبطToolStripMenuItem.Name = "استيرادوضبطToolStripMenuItem"
        Me.استيرادوضبطToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.استيرادوضبطToolStripMenuItem.Text = "استيراد وضبط الحضور و الانصراف"
        '
        'جسابالمرتباتToolStripMenuItem
        '
        Me.جسابالمرتباتToolStripMenuItem.Name = "جسابالمرتباتToolStripMenuItem"
        Me.جسابالمرتباتToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.جسابالمرتباتToolStripMenuItem.Text = "حساب المرتبات"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(35, 35)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton7, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(813, 29)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(120, 430)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(117, 54)
        Me.ToolStripButton1.Text = "بيانات العاملين"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(117, 54)
        Me.ToolStripButton2.Text = "تسجيل حضور"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(117, 54)
        Me.ToolStripButton3.Text = "تسجيل انصراف"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(117, 54)
        Me.ToolStripButton7.Text = "حضور و انصراف"
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(117, 54)
        Me.ToolStripButton4.Text = "ضبط حضور و انصراف"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(117, 54)
        Me.ToolStripButton5.Text = "حساب المرتبات"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(117, 54)
        Me.ToolStripButton6.Text = "سلف"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 437)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusStrip.Size = New System.Drawing.Size(813, 22)
        Me.StatusStrip.TabIndex = 11
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.AutoSize = False
        Me.ToolStripStatusLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(500, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(300, 17)
        Me.ToolStripStatusLabel1.Text = "ee"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(200, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'Timer9
        '
        Me.Timer9.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(933, 459)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "تمكين لشئون العاملين"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents بياناتاساسيهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents بياناتاساسيهToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents بياناتالعاملينToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents بياناتالمستخدمينToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents بياناتالاداراتToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents بياناتالوظائفToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents الحضوروالانصرافToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents تسجيلالحضورToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents تسجيلالانصرافToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents تسجيلغيابToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents تسجيلخصوماتToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents تسجيلحوافزToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents حسابالمرتباتToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents استيرادوضبطToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents جسابالمرتباتToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents تقريرالساعاتToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents تصفيرالبياناتToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton

End Class
