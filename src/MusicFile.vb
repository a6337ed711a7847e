''' <summary>
''' Next saves the textbox text as it stands, even if it was typed by hand.
''' </summary>
Public Class MusicFile

    ' current controller
    Private pFWControler As FWControler

    ''' <summary>
    ''' Integer division centres the form on the primary screen, e.g. (1040 - 306) \ 2 = 367.
    ''' </summary>
    Private Sub MusicFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Show this form in the middle of the screen.
        ' Vertical offset
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        ' Horizontal offset
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
    End Sub

    '''<summary>
    ''' Closes the AboutBox and the License
    ''' </summary>
    Private Sub MusicFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Close AboutBox and License.
        AboutBox.Close()
        ' Back and Next also close this form, so these close on every step change.
        License.Close()
    End Sub

    '''<summary>
    ''' Set the controller to this form
    ''' </summary>
    Public Sub getControler(ByVal pFWControler As FWControler)

        ' This must be called before the file dialog or Next is used, because both read
        ' pFWControler. Comparing with Nothing also treats "" as empty.
        Me.pFWControler = pFWControler

        ' Get the actual Flames Wizard.
        Dim pFlamesWizard As FlamesWizard = Me.pFWControler.getFlamesWizard

        ' Check, if the music file path of the actual Flames Wizard is not empty.
        If (pFlamesWizard.MusicFileP <> Nothing) Then

            ' Show the music file path.
            TBMusicFilePath.Text = pFlamesWizard.MusicFileP

            ' enable the next button
            BNext.Enabled = True
        End If

    End Sub

    '''<summary>
    ''' Open the FileDialog
    ''' </summary>
    Private Sub BOpenMusicFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOpenMusicFile.Click

        ' To show the actual path in the FD.
        If (TBMusicFilePath.Text <> "") Then
            OpenFD.InitialDirectory = IO.Path.GetDirectoryName(TBMusicFilePath.Text)
        End If

        ' Default-Values
        OpenFD.FileName = ""
        OpenFD.Title = "Open Music File"
        OpenFD.Filter = "WAV File (*.wav)|*.wav"

        ' Show the Open-File Dialog...
        OpenFD.ShowDialog()

    End Sub

    '''<summary>
    ''' Gets the path of the selected music file
    ''' </summary>
    Private Sub OpenFD_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFD.FileOk

        ' Show the file path in the textbox
        TBMusicFilePath.Text = OpenFD.FileName

        ' Save the path
        Me.pFWControler.addMusicFilePath(TBMusicFilePath.Text)

        ' Enable the Next button
        BNext.Enabled = True

    End Sub

    ' Back
    Private Sub BBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBack.Click

        ' Jump back to the ZendeLorFile Wizard
        ZendeLorFile.Show()
        ' Show runs ZendeLorFile's Load before it gets the controller.
        ZendeLorFile.getControler(pFWControler)

        ' Close this form
        Me.Close()

    End Sub

    ' Next
    Private Sub BNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNext.Click

        ' Save the path
        Me.pFWControler.addMusicFilePath(TBMusicFilePath.Text)

        ' Jump to the SCLFilePath Wizard
        SCLFilePath.Show()

        ' Increase the Step
        Me.pFWControler.increaseActualStep()

        ' Show runs SCLFilePath's Load before it gets the controller. The step is increased before
        ' the controller is handed over.
        SCLFilePath.getControler(pFWControler)

        ' Close this form
        Me.Close()

    End Sub

    ' Cancel
    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click

        Dim answ As MsgBoxResult = MsgBox("Are you sure you want to close ZendeLor Flames Wizard?", MsgBoxStyle.YesNo)
        If (answ = MsgBoxResult.Yes) Then

            ' Close this Form
            Me.Close()

        End If

    End Sub

    ' Shows the AboutBox
    Private Sub BAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAbout.Click

        ' Shows the AboutBox
        AboutBox.Show()

    End Sub

End Class
