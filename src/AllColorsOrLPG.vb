''' <summary>
''' Wizard step form that lets the user choose between using all flame colors or converting to LPG.
''' getControler must be called first: it stores the shared controller and sets the radio buttons
''' from the wizard's current UseLPG value. Both Next and Back save the choice through
''' addUseColorsOrLPG, then pass the same controller to the next or previous form before closing
''' this one.
''' </summary>
Public Class AllColorsOrLPG

    Private pFWControler As FWControler
    Private StepNum As Integer = 4

    Private Sub AllColorsOrLPG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centers the form in the primary screen's working area with integer division; for
        ' example, height 1040 and form height 400 give Top 320.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
    End Sub

    Private Sub AllColorsOrLPG_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this step also closes the About and License forms that may have been opened from
        ' it.
        AboutBox.Close()
        License.Close()
    End Sub

    Public Sub getControler(ByVal pFWControler As FWControler)
        Me.pFWControler = pFWControler

        Dim pFlamesWizard As FlamesWizard
        pFlamesWizard = Me.pFWControler.getFlamesWizard()

        If pFlamesWizard.UseLPG Then
            RBAllFColors.Checked = False
            RBConvertLPG.Checked = True
        Else
            RBAllFColors.Checked = True
            RBConvertLPG.Checked = False
        End If

    End Sub

    ' Enter the Flame Choreography Secondary Report
    Private Sub BNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNext.Click

        ' Anything other than the all-colors button being checked is saved as LPG (True).
        If RBAllFColors.Checked Then
            pFWControler.addUseColorsOrLPG(False)
        Else
            pFWControler.addUseColorsOrLPG(True)
        End If


        FlamesSecReport.Show()
        FlamesSecReport.getControler(pFWControler)
        Me.Close()
    End Sub


    ' Go back to the SCLFilePath window
    Private Sub BBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBack.Click

        If RBAllFColors.Checked Then
            pFWControler.addUseColorsOrLPG(False)
        Else
            pFWControler.addUseColorsOrLPG(True)
        End If

        ' The choice is saved before going back, so returning to this step restores it through
        ' getControler.
        SCLFilePath.Show()
        SCLFilePath.getControler(pFWControler)
        Me.Close()
    End Sub

    Private Sub BAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAbout.Click
        AboutBox.Show()
    End Sub

    ' Cancel the wizard
    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Dim result As MsgBoxResult = MsgBox("Are you sure you want to close ZendeLor Flames Wizard?", MsgBoxStyle.YesNo)

        If result = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub


End Class
