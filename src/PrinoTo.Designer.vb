<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrinoTo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrinoTo))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PStep6 = New System.Windows.Forms.Panel
        Me.TBFlameDur2 = New System.Windows.Forms.TextBox
        Me.TBFlameDur1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PStep5 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TBMaxSeconds = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.RBTXT = New System.Windows.Forms.RadioButton
        Me.RBDOC = New System.Windows.Forms.RadioButton
        Me.RBReport = New System.Windows.Forms.RadioButton
        Me.RBNoReport = New System.Windows.Forms.RadioButton
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PStep7 = New System.Windows.Forms.Panel
        Me.TBSummary = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PStep2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TBMusicFilePath = New System.Windows.Forms.TextBox
        Me.BOpenMusicFile = New System.Windows.Forms.Button
        Me.PStep4 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.RBConvertLPG = New System.Windows.Forms.RadioButton
        Me.RBAllFColors = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PStep3 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.TBSCLFilePath = New System.Windows.Forms.TextBox
        Me.BSaveSCLFile = New System.Windows.Forms.Button
        Me.PStep1 = New System.Windows.Forms.Panel
        Me.LFileType = New System.Windows.Forms.Label
        Me.LRegister = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TBZendeLorFilePath = New System.Windows.Forms.TextBox
        Me.BOpenFOFile = New System.Windows.Forms.Button
        Me.BCreate = New System.Windows.Forms.Button
        Me.BAbout = New System.Windows.Forms.Button
        Me.BBack = New System.Windows.Forms.Button
        Me.BCancel = New System.Windows.Forms.Button
        Me.BNext = New System.Windows.Forms.Button
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog
        Me.Panel1.SuspendLayout()
        Me.PStep6.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PStep5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PStep7.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PStep2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PStep4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PStep3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PStep1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PStep6)
        Me.Panel1.Controls.Add(Me.PStep5)
        Me.Panel1.Controls.Add(Me.PStep7)
        Me.Panel1.Controls.Add(Me.PStep2)
        Me.Panel1.Controls.Add(Me.PStep4)
        Me.Panel1.Controls.Add(Me.PStep3)
        Me.Panel1.Controls.Add(Me.PStep1)
        Me.Panel1.Controls.Add(Me.BCreate)
        Me.Panel1.Controls.Add(Me.BAbout)
        Me.Panel1.Controls.Add(Me.BBack)
        Me.Panel1.Controls.Add(Me.BCancel)
        Me.Panel1.Controls.Add(Me.BNext)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1181, 524)
        Me.Panel1.TabIndex = 1
        '
        'PStep6
        '
        Me.PStep6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PStep6.Controls.Add(Me.TBFlameDur2)
        Me.PStep6.Controls.Add(Me.TBFlameDur1)
        Me.PStep6.Controls.Add(Me.Label29)
        Me.PStep6.Controls.Add(Me.Label28)
        Me.PStep6.Controls.Add(Me.Label25)
        Me.PStep6.Controls.Add(Me.Label22)
        Me.PStep6.Controls.Add(Me.Label23)
        Me.PStep6.Controls.Add(Me.Label24)
        Me.PStep6.Controls.Add(Me.PictureBox7)
        Me.PStep6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PStep6.Location = New System.Drawing.Point(337, 298)
        Me.PStep6.Name = "PStep6"
        Me.PStep6.Size = New System.Drawing.Size(595, 253)
        Me.PStep6.TabIndex = 32
        '
        'TBFlameDur2
        '
        Me.TBFlameDur2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFlameDur2.Location = New System.Drawing.Point(491, 77)
        Me.TBFlameDur2.Name = "TBFlameDur2"
        Me.TBFlameDur2.Size = New System.Drawing.Size(49, 23)
        Me.TBFlameDur2.TabIndex = 20
        '
        'TBFlameDur1
        '
        Me.TBFlameDur1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFlameDur1.Location = New System.Drawing.Point(410, 77)
        Me.TBFlameDur1.Name = "TBFlameDur1"
        Me.TBFlameDur1.Size = New System.Drawing.Size(49, 23)
        Me.TBFlameDur1.TabIndex = 19
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(286, 175)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(225, 17)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "'x' seconds to a standard duration."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(286, 156)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(274, 17)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "Ideal to set flame duration that is less than"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(286, 78)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(118, 17)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "that are less than"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(465, 78)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 17)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "to"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(286, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(130, 17)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Set flames duration"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(285, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 22)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Step 6"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(266, 244)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 0
        Me.PictureBox7.TabStop = False
        '
        'PStep5
        '
        Me.PStep5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PStep5.Controls.Add(Me.Panel3)
        Me.PStep5.Controls.Add(Me.RBReport)
        Me.PStep5.Controls.Add(Me.RBNoReport)
        Me.PStep5.Controls.Add(Me.Label18)
        Me.PStep5.Controls.Add(Me.Label19)
        Me.PStep5.Controls.Add(Me.Label20)
        Me.PStep5.Controls.Add(Me.PictureBox5)
        Me.PStep5.Location = New System.Drawing.Point(570, 303)
        Me.PStep5.Name = "PStep5"
        Me.PStep5.Size = New System.Drawing.Size(595, 253)
        Me.PStep5.TabIndex = 30
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TBMaxSeconds)
        Me.Panel3.Controls.Add(Me.Label17)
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
        Me.TBMaxSeconds.Text = "60"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(119, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 17)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Maximum Seconds"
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
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(286, 61)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 17)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Flames Report."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(286, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(229, 17)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Finally choose if you want to create"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(285, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 22)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Step 5"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(266, 244)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'PStep7
        '
        Me.PStep7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PStep7.Controls.Add(Me.TBSummary)
        Me.PStep7.Controls.Add(Me.Label21)
        Me.PStep7.Controls.Add(Me.PictureBox6)
        Me.PStep7.Location = New System.Drawing.Point(32, 350)
        Me.PStep7.Name = "PStep7"
        Me.PStep7.Size = New System.Drawing.Size(595, 253)
        Me.PStep7.TabIndex = 31
        '
        'TBSummary
        '
        Me.TBSummary.Location = New System.Drawing.Point(289, 39)
        Me.TBSummary.Multiline = True
        Me.TBSummary.Name = "TBSummary"
        Me.TBSummary.ReadOnly = True
        Me.TBSummary.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBSummary.Size = New System.Drawing.Size(288, 198)
        Me.TBSummary.TabIndex = 10
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(285, 14)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 22)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Summary"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(266, 244)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 0
        Me.PictureBox6.TabStop = False
        '
        'PStep2
        '
        Me.PStep2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PStep2.Controls.Add(Me.Label4)
        Me.PStep2.Controls.Add(Me.Label5)
        Me.PStep2.Controls.Add(Me.Label6)
        Me.PStep2.Controls.Add(Me.PictureBox2)
        Me.PStep2.Controls.Add(Me.TBMusicFilePath)
        Me.PStep2.Controls.Add(Me.BOpenMusicFile)
        Me.PStep2.Location = New System.Drawing.Point(603, 12)
        Me.PStep2.Name = "PStep2"
        Me.PStep2.Size = New System.Drawing.Size(595, 253)
        Me.PStep2.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(286, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = """Open Music File"""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(286, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(251, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Select the Music File (WAV) by clicking"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(285, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 22)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Step 2"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(266, 244)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'TBMusicFilePath
        '
        Me.TBMusicFilePath.Location = New System.Drawing.Point(289, 140)
        Me.TBMusicFilePath.Name = "TBMusicFilePath"
        Me.TBMusicFilePath.Size = New System.Drawing.Size(284, 20)
        Me.TBMusicFilePath.TabIndex = 8
        '
        'BOpenMusicFile
        '
        Me.BOpenMusicFile.Location = New System.Drawing.Point(289, 111)
        Me.BOpenMusicFile.Name = "BOpenMusicFile"
        Me.BOpenMusicFile.Size = New System.Drawing.Size(117, 23)
        Me.BOpenMusicFile.TabIndex = 6
        Me.BOpenMusicFile.Text = "Open Music File"
        Me.BOpenMusicFile.UseVisualStyleBackColor = True
        '
        'PStep4
        '
        Me.PStep4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PStep4.Controls.Add(Me.Label10)
        Me.PStep4.Controls.Add(Me.Label11)
        Me.PStep4.Controls.Add(Me.Label12)
        Me.PStep4.Controls.Add(Me.Label13)
        Me.PStep4.Controls.Add(Me.RBConvertLPG)
        Me.PStep4.Controls.Add(Me.RBAllFColors)
        Me.PStep4.Controls.Add(Me.Label14)
        Me.PStep4.Controls.Add(Me.Label15)
        Me.PStep4.Controls.Add(Me.Label16)
        Me.PStep4.Controls.Add(Me.PictureBox4)
        Me.PStep4.Location = New System.Drawing.Point(597, 287)
        Me.PStep4.Name = "PStep4"
        Me.PStep4.Size = New System.Drawing.Size(595, 253)
        Me.PStep4.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(308, 211)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 17)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Flame Colors ONLY)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(286, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 17)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "display."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(308, 194)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(234, 17)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "show into an LPG show only (Yellow"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(308, 177)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(281, 17)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Convert the existing full color choreography"
        '
        'RBConvertLPG
        '
        Me.RBConvertLPG.AutoSize = True
        Me.RBConvertLPG.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBConvertLPG.Location = New System.Drawing.Point(289, 153)
        Me.RBConvertLPG.Name = "RBConvertLPG"
        Me.RBConvertLPG.Size = New System.Drawing.Size(123, 21)
        Me.RBConvertLPG.TabIndex = 13
        Me.RBConvertLPG.TabStop = True
        Me.RBConvertLPG.Text = "Convert to LPG"
        Me.RBConvertLPG.UseVisualStyleBackColor = True
        '
        'RBAllFColors
        '
        Me.RBAllFColors.AutoSize = True
        Me.RBAllFColors.Checked = True
        Me.RBAllFColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBAllFColors.Location = New System.Drawing.Point(289, 114)
        Me.RBAllFColors.Name = "RBAllFColors"
        Me.RBAllFColors.Size = New System.Drawing.Size(250, 21)
        Me.RBAllFColors.TabIndex = 12
        Me.RBAllFColors.TabStop = True
        Me.RBAllFColors.Text = "Use All Flame Choreography Colors"
        Me.RBAllFColors.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(286, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(256, 17)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "display (incluging LPG) or an Only LPG"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(286, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(242, 17)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Choose if you want a full colour flame"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(285, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 22)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Step 4"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(266, 244)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'PStep3
        '
        Me.PStep3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PStep3.Controls.Add(Me.Label7)
        Me.PStep3.Controls.Add(Me.Label8)
        Me.PStep3.Controls.Add(Me.Label9)
        Me.PStep3.Controls.Add(Me.PictureBox3)
        Me.PStep3.Controls.Add(Me.TBSCLFilePath)
        Me.PStep3.Controls.Add(Me.BSaveSCLFile)
        Me.PStep3.Location = New System.Drawing.Point(616, 271)
        Me.PStep3.Name = "PStep3"
        Me.PStep3.Size = New System.Drawing.Size(595, 253)
        Me.PStep3.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(286, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(153, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = """Specify SCL File Path"""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(286, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(236, 17)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Specify the SCL File Path by clicking"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(285, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 22)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Step 3"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(266, 244)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'TBSCLFilePath
        '
        Me.TBSCLFilePath.Location = New System.Drawing.Point(289, 140)
        Me.TBSCLFilePath.Name = "TBSCLFilePath"
        Me.TBSCLFilePath.Size = New System.Drawing.Size(284, 20)
        Me.TBSCLFilePath.TabIndex = 8
        '
        'BSaveSCLFile
        '
        Me.BSaveSCLFile.Location = New System.Drawing.Point(289, 111)
        Me.BSaveSCLFile.Name = "BSaveSCLFile"
        Me.BSaveSCLFile.Size = New System.Drawing.Size(128, 23)
        Me.BSaveSCLFile.TabIndex = 6
        Me.BSaveSCLFile.Text = "Specify SCL File Path"
        Me.BSaveSCLFile.UseVisualStyleBackColor = True
        '
        'PStep1
        '
        Me.PStep1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PStep1.Controls.Add(Me.LFileType)
        Me.PStep1.Controls.Add(Me.LRegister)
        Me.PStep1.Controls.Add(Me.Label3)
        Me.PStep1.Controls.Add(Me.Label2)
        Me.PStep1.Controls.Add(Me.Label1)
        Me.PStep1.Controls.Add(Me.PictureBox1)
        Me.PStep1.Controls.Add(Me.TBZendeLorFilePath)
        Me.PStep1.Controls.Add(Me.BOpenFOFile)
        Me.PStep1.Location = New System.Drawing.Point(2, 12)
        Me.PStep1.Name = "PStep1"
        Me.PStep1.Size = New System.Drawing.Size(595, 253)
        Me.PStep1.TabIndex = 17
        '
        'LFileType
        '
        Me.LFileType.AutoSize = True
        Me.LFileType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LFileType.ForeColor = System.Drawing.Color.Black
        Me.LFileType.Location = New System.Drawing.Point(321, 183)
        Me.LFileType.Name = "LFileType"
        Me.LFileType.Size = New System.Drawing.Size(62, 17)
        Me.LFileType.TabIndex = 13
        Me.LFileType.Text = "FileType"
        Me.LFileType.Visible = False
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
        'PrinoTo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1125, 648)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PrinoTo"
        Me.Text = "PrinoTo"
        Me.Panel1.ResumeLayout(False)
        Me.PStep6.ResumeLayout(False)
        Me.PStep6.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PStep5.ResumeLayout(False)
        Me.PStep5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PStep7.ResumeLayout(False)
        Me.PStep7.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PStep2.ResumeLayout(False)
        Me.PStep2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PStep4.ResumeLayout(False)
        Me.PStep4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PStep3.ResumeLayout(False)
        Me.PStep3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PStep1.ResumeLayout(False)
        Me.PStep1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BCreate As System.Windows.Forms.Button
    Friend WithEvents BAbout As System.Windows.Forms.Button
    Friend WithEvents BBack As System.Windows.Forms.Button
    Friend WithEvents BCancel As System.Windows.Forms.Button
    Friend WithEvents BNext As System.Windows.Forms.Button
    Friend WithEvents PStep1 As System.Windows.Forms.Panel
    Friend WithEvents LRegister As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TBZendeLorFilePath As System.Windows.Forms.TextBox
    Friend WithEvents BOpenFOFile As System.Windows.Forms.Button
    Friend WithEvents OpenFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PStep2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TBMusicFilePath As System.Windows.Forms.TextBox
    Friend WithEvents BOpenMusicFile As System.Windows.Forms.Button
    Friend WithEvents PStep3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TBSCLFilePath As System.Windows.Forms.TextBox
    Friend WithEvents BSaveSCLFile As System.Windows.Forms.Button
    Friend WithEvents PStep4 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RBConvertLPG As System.Windows.Forms.RadioButton
    Friend WithEvents RBAllFColors As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PStep5 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TBMaxSeconds As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents RBTXT As System.Windows.Forms.RadioButton
    Friend WithEvents RBDOC As System.Windows.Forms.RadioButton
    Friend WithEvents RBReport As System.Windows.Forms.RadioButton
    Friend WithEvents RBNoReport As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PStep7 As System.Windows.Forms.Panel
    Friend WithEvents TBSummary As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PStep6 As System.Windows.Forms.Panel
    Friend WithEvents TBFlameDur2 As System.Windows.Forms.TextBox
    Friend WithEvents TBFlameDur1 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents LFileType As System.Windows.Forms.Label

End Class
