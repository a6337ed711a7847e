<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FlamesSecReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FlamesSecReport))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TBMaxSeconds = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.RBTXT = New System.Windows.Forms.RadioButton
        Me.RBDOC = New System.Windows.Forms.RadioButton
        Me.RBReport = New System.Windows.Forms.RadioButton
        Me.RBNoReport = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BCreate = New System.Windows.Forms.Button
        Me.BAbout = New System.Windows.Forms.Button
        Me.BBack = New System.Windows.Forms.Button
        Me.BCancel = New System.Windows.Forms.Button
        Me.BNext = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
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
        Me.Panel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.RBReport)
        Me.Panel2.Controls.Add(Me.RBNoReport)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(2, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(595, 253)
        Me.Panel2.TabIndex = 27
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TBMaxSeconds)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.RBTXT)
        Me.Panel3.Controls.Add(Me.RBDOC)
        Me.Panel3.Location = New System.Drawing.Point(315, 166)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(257, 71)
        Me.Panel3.TabIndex = 19
        '
        'TBMaxSeconds
        '
        Me.TBMaxSeconds.Location = New System.Drawing.Point(153, 31)
        Me.TBMaxSeconds.Name = "TBMaxSeconds"
        Me.TBMaxSeconds.Size = New System.Drawing.Size(56, 20)
        Me.TBMaxSeconds.TabIndex = 21
        Me.TBMaxSeconds.Text = "80"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(119, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 17)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Maximum Seconds"
        '
        'RBTXT
        '
        Me.RBTXT.AutoSize = True
        Me.RBTXT.Checked = True
        Me.RBTXT.Enabled = False
        Me.RBTXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBTXT.Location = New System.Drawing.Point(3, 3)
        Me.RBTXT.Name = "RBTXT"
        Me.RBTXT.Size = New System.Drawing.Size(79, 21)
        Me.RBTXT.TabIndex = 17
        Me.RBTXT.TabStop = True
        Me.RBTXT.Text = "TXT File"
        Me.RBTXT.UseVisualStyleBackColor = True
        '
        'RBDOC
        '
        Me.RBDOC.AutoSize = True
        Me.RBDOC.Enabled = False
        Me.RBDOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBDOC.Location = New System.Drawing.Point(3, 30)
        Me.RBDOC.Name = "RBDOC"
        Me.RBDOC.Size = New System.Drawing.Size(86, 21)
        Me.RBDOC.TabIndex = 18
        Me.RBDOC.Text = "Word File"
        Me.RBDOC.UseVisualStyleBackColor = True
        '
        'RBReport
        '
        Me.RBReport.AutoSize = True
        Me.RBReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBReport.Location = New System.Drawing.Point(289, 132)
        Me.RBReport.Name = "RBReport"
        Me.RBReport.Size = New System.Drawing.Size(164, 21)
        Me.RBReport.TabIndex = 13
        Me.RBReport.Text = "Create Flames Report"
        Me.RBReport.UseVisualStyleBackColor = True
        '
        'RBNoReport
        '
        Me.RBNoReport.AutoSize = True
        Me.RBNoReport.Checked = True
        Me.RBNoReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBNoReport.Location = New System.Drawing.Point(289, 93)
        Me.RBNoReport.Name = "RBNoReport"
        Me.RBNoReport.Size = New System.Drawing.Size(208, 21)
        Me.RBNoReport.TabIndex = 12
        Me.RBNoReport.TabStop = True
        Me.RBNoReport.Text = "Do not create Flames Report"
        Me.RBNoReport.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(286, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Flames Report."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(286, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(229, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Finally choose if you want to create"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(285, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Step 5"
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
        'FlamesSecReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 306)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FlamesSecReport"
        Me.Text = "ZendeLor Flames Wizard [v1.0] - Flames Report"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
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
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TBMaxSeconds As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RBTXT As System.Windows.Forms.RadioButton
    Friend WithEvents RBDOC As System.Windows.Forms.RadioButton
    Friend WithEvents RBReport As System.Windows.Forms.RadioButton
    Friend WithEvents RBNoReport As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
