<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MsgBoxC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MsgBoxC))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.InfoTxt = New System.Windows.Forms.Label()
        Me.Exitbt = New System.Windows.Forms.Button()
        Me.askm = New System.Windows.Forms.Panel()
        Me.errorm = New System.Windows.Forms.Panel()
        Me.checkm = New System.Windows.Forms.Panel()
        Me.Warningm = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.MsgTxt = New System.Windows.Forms.RichTextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.IyaOrTidak = New System.Windows.Forms.Label()
        Me.NamaForm = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Iya = New System.Windows.Forms.Button()
        Me.Tidak = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(520, 3)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 267)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(520, 3)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(3, 264)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(517, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(3, 264)
        Me.Panel4.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Wheat
        Me.Panel5.Controls.Add(Me.InfoTxt)
        Me.Panel5.Controls.Add(Me.Exitbt)
        Me.Panel5.Controls.Add(Me.askm)
        Me.Panel5.Controls.Add(Me.errorm)
        Me.Panel5.Controls.Add(Me.checkm)
        Me.Panel5.Controls.Add(Me.Warningm)
        Me.Panel5.Controls.Add(Me.Panel12)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(514, 37)
        Me.Panel5.TabIndex = 4
        '
        'InfoTxt
        '
        Me.InfoTxt.Dock = System.Windows.Forms.DockStyle.Left
        Me.InfoTxt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTxt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.InfoTxt.Location = New System.Drawing.Point(136, 0)
        Me.InfoTxt.Name = "InfoTxt"
        Me.InfoTxt.Size = New System.Drawing.Size(274, 34)
        Me.InfoTxt.TabIndex = 1
        Me.InfoTxt.Text = "Perhatian !"
        Me.InfoTxt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Exitbt
        '
        Me.Exitbt.BackgroundImage = CType(resources.GetObject("Exitbt.BackgroundImage"), System.Drawing.Image)
        Me.Exitbt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Exitbt.Dock = System.Windows.Forms.DockStyle.Right
        Me.Exitbt.FlatAppearance.BorderSize = 0
        Me.Exitbt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.Exitbt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Exitbt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Exitbt.Location = New System.Drawing.Point(487, 0)
        Me.Exitbt.Name = "Exitbt"
        Me.Exitbt.Size = New System.Drawing.Size(27, 34)
        Me.Exitbt.TabIndex = 0
        Me.Exitbt.UseVisualStyleBackColor = True
        '
        'askm
        '
        Me.askm.BackgroundImage = CType(resources.GetObject("askm.BackgroundImage"), System.Drawing.Image)
        Me.askm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.askm.Dock = System.Windows.Forms.DockStyle.Left
        Me.askm.Location = New System.Drawing.Point(102, 0)
        Me.askm.Name = "askm"
        Me.askm.Size = New System.Drawing.Size(34, 34)
        Me.askm.TabIndex = 3
        Me.askm.Visible = False
        '
        'errorm
        '
        Me.errorm.BackgroundImage = CType(resources.GetObject("errorm.BackgroundImage"), System.Drawing.Image)
        Me.errorm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.errorm.Dock = System.Windows.Forms.DockStyle.Left
        Me.errorm.Location = New System.Drawing.Point(68, 0)
        Me.errorm.Name = "errorm"
        Me.errorm.Size = New System.Drawing.Size(34, 34)
        Me.errorm.TabIndex = 4
        Me.errorm.Visible = False
        '
        'checkm
        '
        Me.checkm.BackgroundImage = CType(resources.GetObject("checkm.BackgroundImage"), System.Drawing.Image)
        Me.checkm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.checkm.Dock = System.Windows.Forms.DockStyle.Left
        Me.checkm.Location = New System.Drawing.Point(34, 0)
        Me.checkm.Name = "checkm"
        Me.checkm.Size = New System.Drawing.Size(34, 34)
        Me.checkm.TabIndex = 5
        Me.checkm.Visible = False
        '
        'Warningm
        '
        Me.Warningm.BackgroundImage = CType(resources.GetObject("Warningm.BackgroundImage"), System.Drawing.Image)
        Me.Warningm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Warningm.Dock = System.Windows.Forms.DockStyle.Left
        Me.Warningm.Location = New System.Drawing.Point(0, 0)
        Me.Warningm.Name = "Warningm"
        Me.Warningm.Size = New System.Drawing.Size(34, 34)
        Me.Warningm.TabIndex = 6
        Me.Warningm.Visible = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel12.Location = New System.Drawing.Point(0, 34)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(514, 3)
        Me.Panel12.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(3, 262)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(514, 5)
        Me.Panel7.TabIndex = 6
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(3, 40)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(5, 222)
        Me.Panel8.TabIndex = 7
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel10.Controls.Add(Me.MsgTxt)
        Me.Panel10.Controls.Add(Me.Panel16)
        Me.Panel10.Controls.Add(Me.Panel17)
        Me.Panel10.Controls.Add(Me.Panel13)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.Panel6)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(8, 40)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(504, 222)
        Me.Panel10.TabIndex = 9
        '
        'MsgTxt
        '
        Me.MsgTxt.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MsgTxt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MsgTxt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MsgTxt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MsgTxt.Location = New System.Drawing.Point(50, 20)
        Me.MsgTxt.MaxLength = 100000
        Me.MsgTxt.Name = "MsgTxt"
        Me.MsgTxt.ReadOnly = True
        Me.MsgTxt.Size = New System.Drawing.Size(404, 155)
        Me.MsgTxt.TabIndex = 3
        Me.MsgTxt.Text = ""
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel16.Location = New System.Drawing.Point(50, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(404, 20)
        Me.Panel16.TabIndex = 4
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel17.Location = New System.Drawing.Point(50, 175)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(404, 10)
        Me.Panel17.TabIndex = 5
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Wheat
        Me.Panel13.Controls.Add(Me.IyaOrTidak)
        Me.Panel13.Controls.Add(Me.NamaForm)
        Me.Panel13.Controls.Add(Me.Panel18)
        Me.Panel13.Controls.Add(Me.Iya)
        Me.Panel13.Controls.Add(Me.Tidak)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel13.Location = New System.Drawing.Point(50, 185)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(404, 37)
        Me.Panel13.TabIndex = 3
        '
        'IyaOrTidak
        '
        Me.IyaOrTidak.AutoSize = True
        Me.IyaOrTidak.Location = New System.Drawing.Point(183, 21)
        Me.IyaOrTidak.Name = "IyaOrTidak"
        Me.IyaOrTidak.Size = New System.Drawing.Size(59, 13)
        Me.IyaOrTidak.TabIndex = 6
        Me.IyaOrTidak.Text = "IyaOrTidak"
        Me.IyaOrTidak.Visible = False
        '
        'NamaForm
        '
        Me.NamaForm.AutoSize = True
        Me.NamaForm.Location = New System.Drawing.Point(183, 4)
        Me.NamaForm.Name = "NamaForm"
        Me.NamaForm.Size = New System.Drawing.Size(58, 13)
        Me.NamaForm.TabIndex = 5
        Me.NamaForm.Text = "NamaForm"
        Me.NamaForm.Visible = False
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel18.Location = New System.Drawing.Point(403, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(1, 37)
        Me.Panel18.TabIndex = 3
        '
        'Iya
        '
        Me.Iya.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Iya.BackColor = System.Drawing.Color.LightPink
        Me.Iya.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.Iya.FlatAppearance.BorderSize = 0
        Me.Iya.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.Iya.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Iya.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Iya.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Iya.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Iya.Location = New System.Drawing.Point(83, 0)
        Me.Iya.Name = "Iya"
        Me.Iya.Size = New System.Drawing.Size(65, 37)
        Me.Iya.TabIndex = 2
        Me.Iya.Text = "Iya"
        Me.Iya.UseVisualStyleBackColor = False
        Me.Iya.Visible = False
        '
        'Tidak
        '
        Me.Tidak.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tidak.BackColor = System.Drawing.Color.LightPink
        Me.Tidak.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.Tidak.FlatAppearance.BorderSize = 0
        Me.Tidak.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.Tidak.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Tidak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tidak.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tidak.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Tidak.Location = New System.Drawing.Point(271, 0)
        Me.Tidak.Name = "Tidak"
        Me.Tidak.Size = New System.Drawing.Size(65, 37)
        Me.Tidak.TabIndex = 1
        Me.Tidak.Text = "Tidak"
        Me.Tidak.UseVisualStyleBackColor = False
        Me.Tidak.Visible = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel11.Controls.Add(Me.Panel15)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel11.Location = New System.Drawing.Point(454, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(50, 222)
        Me.Panel11.TabIndex = 1
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Wheat
        Me.Panel15.Controls.Add(Me.Button1)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel15.Location = New System.Drawing.Point(0, 185)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(50, 37)
        Me.Panel15.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(50, 37)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Oke"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel6.Controls.Add(Me.Panel14)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(50, 222)
        Me.Panel6.TabIndex = 0
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Wheat
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel14.Location = New System.Drawing.Point(0, 185)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(50, 37)
        Me.Panel14.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(512, 40)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(5, 222)
        Me.Panel9.TabIndex = 8
        '
        'MsgBoxC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Highlight
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(520, 270)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MsgBoxC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MsgBoxC"
        Me.TopMost = True
        Me.Panel5.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents InfoTxt As Label
    Friend WithEvents Exitbt As Button
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents MsgTxt As RichTextBox
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents askm As Panel
    Friend WithEvents errorm As Panel
    Friend WithEvents checkm As Panel
    Friend WithEvents Iya As Button
    Friend WithEvents Tidak As Button
    Friend WithEvents Warningm As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents NamaForm As Label
    Friend WithEvents IyaOrTidak As Label
End Class
