<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutBox))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BRegister = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.LLZendeLorMaltaWebSite = New System.Windows.Forms.LinkLabel
        Me.LRegOrganization = New System.Windows.Forms.Label
        Me.LRegOwner = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.BOk = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BRegister)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.LLZendeLorMaltaWebSite)
        Me.Panel1.Controls.Add(Me.LRegOrganization)
        Me.Panel1.Controls.Add(Me.LRegOwner)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.BOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(9, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(341, 212)
        Me.Panel1.TabIndex = 0
        '
        'BRegister
        '
        Me.BRegister.Location = New System.Drawing.Point(240, 174)
        Me.BRegister.Name = "BRegister"
        Me.BRegister.Size = New System.Drawing.Size(75, 23)
        Me.BRegister.TabIndex = 53
        Me.BRegister.Text = "Register"
        Me.BRegister.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(65, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "More information in"
        '
        'LLZendeLorMaltaWebSite
        '
        Me.LLZendeLorMaltaWebSite.AutoSize = True
        Me.LLZendeLorMaltaWebSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLZendeLorMaltaWebSite.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LLZendeLorMaltaWebSite.Location = New System.Drawing.Point(23, 174)
        Me.LLZendeLorMaltaWebSite.Name = "LLZendeLorMaltaWebSite"
        Me.LLZendeLorMaltaWebSite.Size = New System.Drawing.Size(172, 13)
        Me.LLZendeLorMaltaWebSite.TabIndex = 51
        Me.LLZendeLorMaltaWebSite.TabStop = True
        Me.LLZendeLorMaltaWebSite.Text = "http://www.flameswizard.example"
        '
        'LRegOrganization
        '
        Me.LRegOrganization.AutoSize = True
        Me.LRegOrganization.Location = New System.Drawing.Point(251, 94)
        Me.LRegOrganization.Name = "LRegOrganization"
        Me.LRegOrganization.Size = New System.Drawing.Size(64, 13)
        Me.LRegOrganization.TabIndex = 50
        Me.LRegOrganization.Text = "Sample Company"
        '
        'LRegOwner
        '
        Me.LRegOwner.AutoSize = True
        Me.LRegOwner.Location = New System.Drawing.Point(251, 81)
        Me.LRegOwner.Name = "LRegOwner"
        Me.LRegOwner.Size = New System.Drawing.Size(29, 13)
        Me.LRegOwner.TabIndex = 49
        Me.LRegOwner.Text = "Jane Doe"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(251, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Licenced to:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(30, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "© ZendeLor Malta 2008"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "ZendeLor Flames Wizard"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "All rights reserved."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Version 1.0.0.0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(289, 29)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "ZendeLor Flames Wizard"
        '
        'BOk
        '
        Me.BOk.Location = New System.Drawing.Point(240, 141)
        Me.BOk.Name = "BOk"
        Me.BOk.Size = New System.Drawing.Size(75, 23)
        Me.BOk.TabIndex = 42
        Me.BOk.Text = "Ok"
        Me.BOk.UseVisualStyleBackColor = True
        '
        'AboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 230)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About ZendeLor Flames Wizard"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BRegister As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LLZendeLorMaltaWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents LRegOrganization As System.Windows.Forms.Label
    Friend WithEvents LRegOwner As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BOk As System.Windows.Forms.Button

End Class
