<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZendeLorFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZendeLorFile))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LRegister = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TBZendeLorFilePath = New System.Windows.Forms.TextBox()
        Me.BOpenFOFile = New System.Windows.Forms.Button()
        Me.BCreate = New System.Windows.Forms.Button()
        Me.BAbout = New System.Windows.Forms.Button()
        Me.BBack = New System.Windows.Forms.Button()
        Me.BCancel = New System.Windows.Forms.Button()
        Me.BNext = New System.Windows.Forms.Button()
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.BCreate)
        Me.Panel1.Controls.Add(Me.BAbout)
        Me.Panel1.Controls.Add(Me.BBack)
        Me.Panel1.Controls.Add(Me.BCancel)
        Me.Panel1.Controls.Add(Me.BNext)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(607, 306)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.LRegister)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.TBZendeLorFilePath)
        Me.Panel2.Controls.Add(Me.BOpenFOFile)
        Me.Panel2.Location = New System.Drawing.Point(2, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(595, 253)
        Me.Panel2.TabIndex = 17
        '
        'LRegister
        '
        Me.LRegister.AutoSize = True
        Me.LRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LRegister.ForeColor = System.Drawing.Color.Red
        Me.LRegister.Location = New System.Drawing.Point(321, 183)
        Me.LRegister.Name = "LRegister"
        Me.LRegister.Size = New System.Drawing.Size(190, 17)
        Me.LRegister.TabIndex = 12
        Me.LRegister.Text = "Register the product first"
        Me.LRegister.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(286, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(277, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "(.fir or .scr) by clicking ""Open ZendeLor File"""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(286, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(246, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Select the ZendeLor Choreography File"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(285, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Step 1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(266, 244)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TBZendeLorFilePath
        '
        Me.TBZendeLorFilePath.Location = New System.Drawing.Point(289, 140)
        Me.TBZendeLorFilePath.Name = "TBZendeLorFilePath"
        Me.TBZendeLorFilePath.Size = New System.Drawing.Size(284, 20)
        Me.TBZendeLorFilePath.TabIndex = 8
        '
        'BOpenFOFile
        '
        Me.BOpenFOFile.Location = New System.Drawing.Point(289, 111)
        Me.BOpenFOFile.Name = "BOpenFOFile"
        Me.BOpenFOFile.Size = New System.Drawing.Size(120, 23)
        Me.BOpenFOFile.TabIndex = 6
        Me.BOpenFOFile.Text = "Open ZendeLor File"
        Me.BOpenFOFile.UseVisualStyleBackColor = True
        '
        'BCreate
        '
        Me.BCreate.Enabled = False
        Me.BCreate.Location = New System.Drawing.Point(463, 271)
        Me.BCreate.Name = "BCreate"
        Me.BCreate.Size = New System.Drawing.Size(75, 23)
        Me.BCreate.TabIndex = 16
        Me.BCreate.Text = "Create"
        Me.BCreate.UseVisualStyleBackColor = True
        '
        'BAbout
        '
        Me.BAbout.Location = New System.Drawing.Point(103, 271)
        Me.BAbout.Name = "BAbout"
        Me.BAbout.Size = New System.Drawing.Size(75, 23)
        Me.BAbout.TabIndex = 15
        Me.BAbout.Text = "About..."
        Me.BAbout.UseVisualStyleBackColor = True
        '
        'BBack
        '
        Me.BBack.Enabled = False
        Me.BBack.Location = New System.Drawing.Point(301, 271)
        Me.BBack.Name = "BBack"
        Me.BBack.Size = New System.Drawing.Size(75, 23)
        Me.BBack.TabIndex = 14
        Me.BBack.Text = "<< Back"
        Me.BBack.UseVisualStyleBackColor = True
        '
        'BCancel
        '
        Me.BCancel.Location = New System.Drawing.Point(184, 271)
        Me.BCancel.Name = "BCancel"
        Me.BCancel.Size = New System.Drawing.Size(75, 23)
        Me.BCancel.TabIndex = 13
        Me.BCancel.Text = "Cancel"
        Me.BCancel.UseVisualStyleBackColor = True
        '
        'BNext
        '
        Me.BNext.Enabled = False
        Me.BNext.Location = New System.Drawing.Point(382, 271)
        Me.BNext.Name = "BNext"
        Me.BNext.Size = New System.Drawing.Size(75, 23)
        Me.BNext.TabIndex = 12
        Me.BNext.Text = "Next >>"
        Me.BNext.UseVisualStyleBackColor = True
        '
        'OpenFD
        '
        Me.OpenFD.FileName = "OpenFileDialog1"
        '
        'ZendeLorFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 306)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ZendeLorFile"
        Me.Text = "ZendeLor Flames Wizard [v1.0] - ZendeLor Choreography"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BCreate As System.Windows.Forms.Button
    Friend WithEvents BAbout As System.Windows.Forms.Button
    Friend WithEvents BBack As System.Windows.Forms.Button
    Friend WithEvents BCancel As System.Windows.Forms.Button
    Friend WithEvents BNext As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LRegister As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TBZendeLorFilePath As System.Windows.Forms.TextBox
    Friend WithEvents BOpenFOFile As System.Windows.Forms.Button
    Friend WithEvents OpenFD As System.Windows.Forms.OpenFileDialog
End Class
