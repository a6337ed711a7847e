' Runs one wizard step that asks whether to write a seconds report and, if so, in text or document
' form with a maximum seconds value. getControler receives the shared controller and sets the
' controls from the wizard's SecReport and MaxSecs. The radio handlers switch which inputs are
' enabled. Next and Back both pass the choice through CreateReportSeconds to the controller's
' CreateFSReportFile, may ask before replacing an existing file, then show the neighbouring step,
' hand it the same controller and close this form.
Option Explicit On
Public Class FlamesSecReport
    ''' <summary>
    ''' Set only by getControler. Next and Back dereference it, so the form must receive it before
    ''' either button is used.
    ''' </summary>
    Private pFWControler As FWControler
    Private StepNum As Integer = 5

    Private Sub FlamesSecReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the form with integer division. For example, a working area 1040 high and a form
        ' 400 high give Top = 320.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
    End Sub

    Private Sub FlamesSecReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close, including the Me.Close after Next or Back, so these windows never
        ' outlive this step.
        AboutBox.Close()
        License.Close()
    End Sub

    Public Sub getControler(ByVal pFWControler As FWControler) 'Used to pass the controler to this form
        Me.pFWControler = pFWControler
        Dim pFlamesWizard As FlamesWizard = Me.pFWControler.getFlamesWizard

        TBMaxSeconds.Text = pFlamesWizard.MaxSecs

        ' SecReport 0 means no report, with TXT pre-selected but disabled. A value of 1 selects
        ' TXT. Any other value, such as 2 or 5, falls to the Else branch and selects DOC.
        If pFlamesWizard.SecReport = 0 Then
            RBNoReport.Checked = True
            RBReport.Checked = False
            RBTXT.Enabled = False
            RBDOC.Enabled = False
            RBTXT.Checked = True
            RBDOC.Checked = False
            Label4.Enabled = False
            TBMaxSeconds.Enabled = False
        ElseIf pFlamesWizard.SecReport = 1 Then
            RBNoReport.Checked = False
            RBReport.Checked = True
            RBTXT.Enabled = True
            RBDOC.Enabled = True
            RBTXT.Checked = True
            RBDOC.Checked = False
            Label4.Enabled = True
            TBMaxSeconds.Enabled = True
        Else
            RBNoReport.Checked = False
            RBReport.Checked = True
            RBTXT.Enabled = True
            RBDOC.Enabled = True
            RBTXT.Checked = False
            RBDOC.Checked = True
            Label4.Enabled = True
            TBMaxSeconds.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Neither handler reads Checked, so each also runs when its button is cleared. getControler
    ''' sets Enabled explicitly after setting Checked, so its final state does not depend on the
    ''' order these events fire.
    ''' </summary>
    Private Sub RBReport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBReport.CheckedChanged
        RBTXT.Enabled = True
        RBDOC.Enabled = True
        Label4.Enabled = True
        TBMaxSeconds.Enabled = True
    End Sub

    Private Sub RBNoReport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBNoReport.CheckedChanged
        RBTXT.Enabled = False
        RBDOC.Enabled = False
        Label4.Enabled = False
        TBMaxSeconds.Enabled = False
    End Sub

    ''' <summary>
    ''' Nothing when the seconds are not a number, else whether the report file already exists.
    ''' </summary>
    Private Function CreateReportSeconds() As Boolean?
        ' The value 60 reaches the controller only on the no-report branch. Otherwise it is
        ' replaced by the parsed text.
        Dim MaxSecs As Integer = 60
        CreateReportSeconds = False
        Dim reportExists As Boolean = False
        If RBNoReport.Checked = True Then
            ' The controller's return value is ignored here.
            pFWControler.CreateFSReportFile(0, MaxSecs)
            reportExists = True ' No report file to ask about, so the step goes on.
        Else
            Try
                ' CInt rounds decimals, so "12.6" becomes 13. Empty, non-numeric or out-of-range
                ' text throws and is caught below.
                MaxSecs = CInt(TBMaxSeconds.Text)
            Catch ex As Exception
                MessageBox.Show("Maximum Seconds must be a number.", "Maximum Seconds", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CreateReportSeconds = Nothing
                Exit Function
            End Try
            If RBTXT.Checked = True Then
                reportExists = pFWControler.CreateFSReportFile(1, MaxSecs)
            Else
                reportExists = pFWControler.CreateFSReportFile(2, MaxSecs)
            End If
        End If
        CreateReportSeconds = reportExists
    End Function

    Private Sub BNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNext.Click
        Dim reportExists As Boolean? = CreateReportSeconds()
        Dim pFlamesWizard As FlamesWizard
        Dim answer As DialogResult = DialogResult.None
        ' Seconds that are not a number keep the wizard on this step.
        If reportExists Is Nothing Then Exit Sub

        ' SecReport is read after CreateFSReportFile has run, and it chooses which path the
        ' question names. A value other than 1 or 2 leaves answer as None, so the step moves on
        ' without asking.
        If reportExists = True Then
            pFlamesWizard = pFWControler.getFlamesWizard
            If pFlamesWizard.SecReport = 1 Then
                answer = MessageBox.Show("File " & pFlamesWizard.TXTFPath & " already exists." & vbNewLine & " Do you want to replace it?", "Save SCL File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            ElseIf pFlamesWizard.SecReport = 2 Then
                answer = MessageBox.Show("File " & pFlamesWizard.DOCFPath & " already exists." & vbNewLine & " Do you want to replace it?", "Save SCL File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            End If
            ' The question comes only after CreateFSReportFile has returned True, and No keeps the
            ' wizard on this step.
            If answer = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The next form is shown before it gets the controller, and this form closes last.
        FlamesRepsummary.Show()
        FlamesRepsummary.getControler(pFWControler)
        Me.Close()
    End Sub

    Private Sub BBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBack.Click
        ' Going back also writes the current choice, with the same number check and replace
        ' question as Next.
        Dim reportExists As Boolean? = CreateReportSeconds()
        Dim pFlamesWizard As FlamesWizard
        Dim answer As DialogResult = DialogResult.None
        If reportExists Is Nothing Then Exit Sub

        If reportExists = True Then
            pFlamesWizard = pFWControler.getFlamesWizard
            If pFlamesWizard.SecReport = 1 Then
                answer = MessageBox.Show("File " & pFlamesWizard.TXTFPath & " already exists." & vbNewLine & " Do you want to replace it?", "Save SCL File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            ElseIf pFlamesWizard.SecReport = 2 Then
                answer = MessageBox.Show("File " & pFlamesWizard.DOCFPath & " already exists." & vbNewLine & " Do you want to replace it?", "Save SCL File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            End If
            If answer = DialogResult.No Then
                Exit Sub
            End If
        End If

        AllColorsOrLPG.Show()
        AllColorsOrLPG.getControler(pFWControler)
        Me.Close()
    End Sub

    Private Sub BAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAbout.Click
        AboutBox.Show()
    End Sub

    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        ' Yes closes only this form, through Me.Close.
        Dim response As MsgBoxResult = MsgBox("Are you sure you want to close ZendeLor Flames Wizard?", MsgBoxStyle.YesNo)
        If response = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
End Class
