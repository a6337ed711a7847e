''' <summary>
''' A wizard step form where the user picks a ZendeLor choreography file (.fir or .scr), with file
''' selection disabled while the license manager reports no license. Load centres the form and
''' creates its own license manager and controller; getLicenseMng and getControler let a caller
''' replace them with shared instances and refresh the controls. The chosen path goes to the
''' controller when the dialog confirms and again on Next. Next then shows MusicFile, advances the
''' controller's step, passes the controller on and closes this form. Closing calls setLicenseFile
''' and closes the About and License forms.
''' </summary>
Public Class ZendeLorFile
    Dim pFWControler As FWControler
    Dim pLicenseMng As LicenseMng

    Private Sub ZendeLorFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Integer division centres the form, e.g. working height 768 and form height 400 give Top
        ' 184.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
        pLicenseMng = New LicenseMng
        pLicenseMng.setLicenseFile()
        pFWControler = New FWControler
        If pLicenseMng.LMLicFile.LicLicensed = False Then
            LRegister.Visible = True
            BOpenFOFile.Enabled = False
            TBZendeLorFilePath.Enabled = False
        End If
    End Sub

    Public Sub getLicenseMng(ByVal pLicenseMng As LicenseMng)
        Me.pLicenseMng = pLicenseMng

        ' Unlike Load, this branch also re-enables the controls, so a license granted elsewhere
        ' takes effect on an open form.
        If Me.pLicenseMng.LMLicFile.LicLicensed = False Then
            LRegister.Visible = True
            BOpenFOFile.Enabled = False
            TBZendeLorFilePath.Enabled = False
        Else
            LRegister.Visible = False
            BOpenFOFile.Enabled = True
            TBZendeLorFilePath.Enabled = True
        End If
    End Sub

    Private Sub ZendeLorFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pLicenseMng.setLicenseFile()
        My.Forms.AboutBox.Close()
        My.Forms.License.Close()
    End Sub
 
    Public Sub getControler(ByVal pFWControler As FWControler)
        Me.pFWControler = pFWControler

        Dim pFlamesWizard As FlamesWizard = Me.pFWControler.getFlamesWizard()
        ' A path stored earlier in the wizard is restored and Next enabled, so returning to this
        ' step keeps the choice.
        If pFlamesWizard.FOFilePath <> Nothing Then
            TBZendeLorFilePath.Text = pFlamesWizard.FOFilePath
            BNext.Enabled = True
        End If
    End Sub

    Private Sub BOpenFOFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOpenFOFile.Click
        If TBZendeLorFilePath.Text <> "" Then
            OpenFD.InitialDirectory = IO.Path.GetDirectoryName(TBZendeLorFilePath.Text)
        End If
        OpenFD.FileName = ""
        OpenFD.Title = "Open ZendeLor Coreography File"
        OpenFD.Filter = "Fire File (*.fir)|*.fir|SCR File (*.scr)|*.scr"
        OpenFD.ShowDialog()
    End Sub

    Private Sub OpenFD_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFD.FileOk
        TBZendeLorFilePath.Text = OpenFD.FileName
        ' Storing the path here means the controller holds it even before Next is pressed.
        pFWControler.addFOFilePath(TBZendeLorFilePath.Text)
        BNext.Enabled = True
    End Sub

    Private Sub BNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNext.Click
        ' Adding again captures a path typed directly into the text box rather than chosen in the
        ' dialog.
        pFWControler.addFOFilePath(TBZendeLorFilePath.Text)
        My.Forms.MusicFile.Show()
        pFWControler.increaseActualStep()
        My.Forms.MusicFile.getControler(pFWControler)
        Me.Close()
    End Sub

    Private Sub BAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAbout.Click
        My.Forms.AboutBox.Show()
        My.Forms.AboutBox.getLicenseMng(pLicenseMng)
        ' Disabling this form keeps input on the About box while it is open.
        Me.Enabled = False
    End Sub

    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Dim answer As MsgBoxResult
        ' With no path chosen nothing is lost, so the form closes without asking.
        If TBZendeLorFilePath.Text = "" Then
            Me.Close()
        Else
            answer = MsgBox("Are you sure you want to close ZendeLor Flames Wizard?", MsgBoxStyle.YesNo)
            ' Only a Yes answer closes the form.
            If answer = MsgBoxResult.Yes Then
                Me.Close()
            End If
        End If
    End Sub
End Class
