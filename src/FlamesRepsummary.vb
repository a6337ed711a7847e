Public Class FlamesRepsummary
    Dim pFWControler As FWControler

    Private Sub ZendeLorFlames_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
    End Sub

    Private Sub ZendeLorFlames_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        AboutBox.Close()
        License.Close()
    End Sub

    ''' <summary>
    ''' Create starts disabled and is enabled only here, so pFWControler is set before it can be
    ''' clicked.
    ''' </summary>
    Public Sub getControler(ByVal pFWControler As FWControler)
        Me.pFWControler = pFWControler
        Dim pFlamesWizard As FlamesWizard = Me.pFWControler.getFlamesWizard

        Me.TBSummary.Text = pFlamesWizard.getSummary
        Me.BCreate.Enabled = True
        Me.BNext.Enabled = False
        Me.BBack.Enabled = True

    End Sub

    Private Sub BCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCreate.Click
        Dim answer As String
        Dim strSCLFile As String
        ' Disabled first so a second click cannot start another run while the file is being made.
        Me.BCreate.Enabled = False

        Dim pFlamesWizard As FlamesWizard = Me.pFWControler.getFlamesWizard

        ' Warned before the call because createSCLFile blocks the form until the Word report is
        ' done.
        If pFlamesWizard.SecReport = 2 Then
            MessageBox.Show("This process might take long." & _
                                vbNewLine & "Please wait till it finishes.", "Information", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        strSCLFile = Me.pFWControler.createSCLFile

        ' Success and failure are told apart only by "ERROR" in the returned text, which is shown
        ' as the message either way.
        If strSCLFile.Contains("ERROR") Then
            answer = MessageBox.Show(strSCLFile, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' For any other SecReport value no message appears, but the form still closes.
            If pFlamesWizard.SecReport = 0 Then
                answer = MessageBox.Show(strSCLFile, "SCL File Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf pFlamesWizard.SecReport = 1 Then
                answer = MessageBox.Show(strSCLFile, "SCL & TXT Files Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf pFlamesWizard.SecReport = 2 Then
                answer = MessageBox.Show(strSCLFile, "SCL & DOC Files Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        Me.Close()
    End Sub

    Private Sub BBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBack.Click
        FlamesSecReport.Show()
        FlamesSecReport.getControler(pFWControler)
        Me.Close()
    End Sub

    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Dim a As String = MsgBox("Are you sure you want to close ZendeLor Flames Wizard?", MsgBoxStyle.YesNo)
        ' MsgBox returns a MsgBoxResult; converted to String it becomes its number, and 6 is Yes.
        If a = "6" Then
            Me.Close()
        End If
    End Sub

    Private Sub BAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAbout.Click
        AboutBox.Show()
    End Sub

End Class
