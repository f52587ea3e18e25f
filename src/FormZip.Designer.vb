<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormZip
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormZip))
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonOpenFolder = New System.Windows.Forms.Button()
        Me.TxtLokasiFolder = New System.Windows.Forms.TextBox()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.TxtLokasiFile = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RbtFolder = New System.Windows.Forms.RadioButton()
        Me.RbtFile = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RbtZip = New System.Windows.Forms.RadioButton()
        Me.RbtUnZip = New System.Windows.Forms.RadioButton()
        Me.LbFolderToZip = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.groupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.Label2)
        Me.groupBox1.Controls.Add(Me.LbFolderToZip)
        Me.groupBox1.Controls.Add(Me.GroupBox3)
        Me.groupBox1.Controls.Add(Me.GroupBox2)
        Me.groupBox1.Controls.Add(Me.ButtonOpenFolder)
        Me.groupBox1.Controls.Add(Me.TxtLokasiFolder)
        Me.groupBox1.Controls.Add(Me.buttonOK)
        Me.groupBox1.Controls.Add(Me.TxtLokasiFile)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupBox1.Location = New System.Drawing.Point(0, 0)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(515, 196)
        Me.groupBox1.TabIndex = 2
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Zip"
        '
        'ButtonOpenFolder
        '
        Me.ButtonOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpenFolder.Location = New System.Drawing.Point(434, 35)
        Me.ButtonOpenFolder.Name = "ButtonOpenFolder"
        Me.ButtonOpenFolder.Size = New System.Drawing.Size(75, 25)
        Me.ButtonOpenFolder.TabIndex = 8
        Me.ButtonOpenFolder.Text = "Select"
        Me.ButtonOpenFolder.UseVisualStyleBackColor = True
        '
        'TxtLokasiFolder
        '
        Me.TxtLokasiFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtLokasiFolder.Location = New System.Drawing.Point(47, 61)
        Me.TxtLokasiFolder.Name = "TxtLokasiFolder"
        Me.TxtLokasiFolder.ReadOnly = True
        Me.TxtLokasiFolder.Size = New System.Drawing.Size(381, 20)
        Me.TxtLokasiFolder.TabIndex = 7
        '
        'buttonOK
        '
        Me.buttonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonOK.Location = New System.Drawing.Point(434, 119)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 25)
        Me.buttonOK.TabIndex = 6
        Me.buttonOK.Text = "Start"
        Me.buttonOK.UseVisualStyleBackColor = True
        '
        'TxtLokasiFile
        '
        Me.TxtLokasiFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtLokasiFile.Location = New System.Drawing.Point(47, 35)
        Me.TxtLokasiFile.Name = "TxtLokasiFile"
        Me.TxtLokasiFile.ReadOnly = True
        Me.TxtLokasiFile.Size = New System.Drawing.Size(381, 20)
        Me.TxtLokasiFile.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(6, 40)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(26, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "File:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbtFolder)
        Me.GroupBox2.Controls.Add(Me.RbtFile)
        Me.GroupBox2.Location = New System.Drawing.Point(192, 87)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(139, 57)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zip File Or Folder"
        '
        'RbtFolder
        '
        Me.RbtFolder.AutoSize = True
        Me.RbtFolder.Location = New System.Drawing.Point(61, 24)
        Me.RbtFolder.Name = "RbtFolder"
        Me.RbtFolder.Size = New System.Drawing.Size(54, 17)
        Me.RbtFolder.TabIndex = 6
        Me.RbtFolder.TabStop = True
        Me.RbtFolder.Text = "Folder"
        Me.RbtFolder.UseVisualStyleBackColor = True
        '
        'RbtFile
        '
        Me.RbtFile.AutoSize = True
        Me.RbtFile.Location = New System.Drawing.Point(7, 24)
        Me.RbtFile.Name = "RbtFile"
        Me.RbtFile.Size = New System.Drawing.Size(41, 17)
        Me.RbtFile.TabIndex = 5
        Me.RbtFile.TabStop = True
        Me.RbtFile.Text = "File"
        Me.RbtFile.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbtZip)
        Me.GroupBox3.Controls.Add(Me.RbtUnZip)
        Me.GroupBox3.Location = New System.Drawing.Point(47, 87)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(139, 57)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "To Zip Or UnZip"
        '
        'RbtZip
        '
        Me.RbtZip.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RbtZip.AutoSize = True
        Me.RbtZip.Location = New System.Drawing.Point(6, 24)
        Me.RbtZip.Name = "RbtZip"
        Me.RbtZip.Size = New System.Drawing.Size(40, 17)
        Me.RbtZip.TabIndex = 3
        Me.RbtZip.TabStop = True
        Me.RbtZip.Text = "Zip"
        Me.RbtZip.UseVisualStyleBackColor = True
        '
        'RbtUnZip
        '
        Me.RbtUnZip.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RbtUnZip.AutoSize = True
        Me.RbtUnZip.Location = New System.Drawing.Point(61, 24)
        Me.RbtUnZip.Name = "RbtUnZip"
        Me.RbtUnZip.Size = New System.Drawing.Size(54, 17)
        Me.RbtUnZip.TabIndex = 4
        Me.RbtUnZip.TabStop = True
        Me.RbtUnZip.Text = "UnZip"
        Me.RbtUnZip.UseVisualStyleBackColor = True
        '
        'LbFolderToZip
        '
        Me.LbFolderToZip.AutoSize = True
        Me.LbFolderToZip.Location = New System.Drawing.Point(195, 147)
        Me.LbFolderToZip.Name = "LbFolderToZip"
        Me.LbFolderToZip.Size = New System.Drawing.Size(76, 13)
        Me.LbFolderToZip.TabIndex = 11
        Me.LbFolderToZip.Text = "LbFolderToZip"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Folder:"
        '
        'FormZip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 196)
        Me.Controls.Add(Me.groupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormZip"
        Me.Text = "Create Zip"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents groupBox1 As GroupBox
    Private WithEvents buttonOK As Button
    Private WithEvents TxtLokasiFile As TextBox
    Private WithEvents label1 As Label
    Private WithEvents TxtLokasiFolder As TextBox
    Private WithEvents ButtonOpenFolder As Button
    Friend WithEvents GroupBox2 As GroupBox
    Private WithEvents RbtFolder As RadioButton
    Private WithEvents RbtFile As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Private WithEvents RbtZip As RadioButton
    Private WithEvents RbtUnZip As RadioButton
    Friend WithEvents LbFolderToZip As Label
    Private WithEvents Label2 As Label
End Class
