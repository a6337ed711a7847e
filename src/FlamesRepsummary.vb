''' <summary>
''' Presents the wizard's summary step. getControler stores the controller and fills the text box
''' from its wizard's summary, so it must run before Create or Back are clicked, since both read
''' that stored controller. Create asks the controller to build the SCL file and uses the wizard's
''' SecReport value (0, 1 or 2) to pick the success caption. Back hands the same controller to the
''' section-report form.
''' </summary>
Public Class FlamesRepsummary
    Dim pFWControler As FWControler

    Private Sub FlamesRepsummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the form on the primary screen's working area using integer division, e.g. a
        ' height of 1000 and a form height of 400 give Top = 300.
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
    End Sub

    Private Sub FlamesRepsummary_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing this form also closes the shared About and License forms, so neither stays open
        ' on its own.
        AboutBox.Close()
        License.Close()
    End Sub

    Public Sub getControler(ByVal pFWControler As FWControler)
        Me.pFWControler = pFWControler
        Dim pFlamesWizard As FlamesWizard = Me.pFWControler.getFlamesWizard

        Me.TBSummary.Text = pFlamesWizard.getSummary
        Me.BCreate.Enabled = True
        Me.BNext.Enabled = False
        Me.BBack.Enabled = True

    End Sub

    Private Sub BCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCreate.Click
        Dim strSCLFile As String
        ' Disabled first so the button cannot start a second run.
        Me.BCreate.Enabled = False

        Dim pFlamesWizard As FlamesWizard = Me.pFWControler.getFlamesWizard

        If pFlamesWizard.SecReport = 2 Then
            MessageBox.Show("This process might take long." & _
                                vbNewLine & "Please wait till it finishes.", "Information", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        strSCLFile = Me.pFWControler.createSCLFile

        ' The returned text carries both outcomes: any text containing "ERROR" is shown as an
        ' error, and any other text is shown as the success message.
        If strSCLFile.Contains("ERROR") Then
            MessageBox.Show(strSCLFile, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' A SecReport value outside 0 to 2 shows no message, but the form still closes.
            If pFlamesWizard.SecReport = 0 Then
                MessageBox.Show(strSCLFile, "SCL File Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf pFlamesWizard.SecReport = 1 Then
                MessageBox.Show(strSCLFile, "SCL & TXT Files Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf pFlamesWizard.SecReport = 2 Then
                MessageBox.Show(strSCLFile, "SCL & DOC Files Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        Me.Close()
    End Sub

    Private Sub BBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBack.Click
        FlamesSecReport.Show()
        ' The section-report form is shown first and then given the same controller, so the
        ' choices made so far carry back with it.
        FlamesSecReport.getControler(pFWControler)
        Me.Close()
    End Sub

    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Dim answer As MsgBoxResult = MsgBox("Are you sure you want to close ZendeLor Flames Wizard?", MsgBoxStyle.YesNo)
        If answer = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub BAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAbout.Click
        AboutBox.Show()
    End Sub

End Class
