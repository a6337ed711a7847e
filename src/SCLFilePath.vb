''' <summary>
''' A wizard step form for choosing where to save an SCL file, keeping the chosen path in the shared
''' FWControler. The caller shows the form and then calls getControler, which fills the text box
''' from the wizard's stored path or, if none is stored, its default. Back returns to MusicFile, and
''' Next moves on to AllColorsOrLPG. Each passes the same controller along.
''' </summary>
Public Class SCLFilePath

    Private pFWControler As FWControler
    Dim StepNum As Integer = 3

    Private Sub SCLFilePath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centers the form in the primary screen's working area using integer division.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
    End Sub

    Private Sub SCLFilePath_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this step also closes the About and License forms.
        AboutBox.Close()
        License.Close()
    End Sub

    Public Sub getControler(ByVal pFWControler As FWControler)
        Me.pFWControler = pFWControler
        Dim pFlamesWizard As FlamesWizard = Me.pFWControler.getFlamesWizard
        If pFlamesWizard.SCLFileP = Nothing Then
            Me.TBSCLFilePath.Text = pFlamesWizard.SCLFilePDefault
        Else
            Me.TBSCLFilePath.Text = pFlamesWizard.SCLFileP
        End If
    End Sub

    Private Sub SaveFD_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFD.FileOk
        Me.TBSCLFilePath.Text = Me.SaveFD.FileName
        ' Picking a file stores its path right away and enables Next.
        Me.pFWControler.addSCLFilePath(TBSCLFilePath.Text)
        Me.BNext.Enabled = True
    End Sub

    Private Sub BSaveSCLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSaveSCLFile.Click
        If TBSCLFilePath.Text <> "" Then
            ' Opens the dialog in the current path's folder, e.g. C:\out\a.scl opens in C:\out.
            Me.SaveFD.InitialDirectory = IO.Path.GetDirectoryName(TBSCLFilePath.Text)
        End If
        SaveFD.FileName = Me.pFWControler.getFileName
        Me.SaveFD.Title = "Save SCL File"
        Me.SaveFD.Filter = "SCL File (*.slc)|*.scl"
        Me.SaveFD.ShowDialog()
    End Sub

    Private Sub BBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBack.Click
        MusicFile.Show()
        MusicFile.getControler(Me.pFWControler)
        Me.Close()
    End Sub

    Private Sub BNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNext.Click
        ' addSCLFilePath stores the path and returns whether the file already exists; answering No
        ' keeps the user on this step.
        Dim exists As Boolean = Me.pFWControler.addSCLFilePath(TBSCLFilePath.Text)
        Dim result As DialogResult
        If exists = True Then
            result = MessageBox.Show("File " & Me.TBSCLFilePath.Text & " already exists." & vbCrLf & _
            " Do you want to replace it?", "Save SCL File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If result = DialogResult.No Then
                Exit Sub
            End If
        End If
        AllColorsOrLPG.Show()
        ' The step counter is raised only when moving forward; Back leaves it unchanged.
        pFWControler.increaseActualStep()
        AllColorsOrLPG.getControler(pFWControler)
        Me.Close()
    End Sub

    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Dim MSGBresult As MsgBoxResult
        ' Only a Yes answer closes the form.
        MSGBresult = MsgBox("Are you sure you want to close ZendeLor Flames Wizard?", vbYesNo)
        If MSGBresult = vbYes Then
            Me.Close()
        End If
    End Sub

    Private Sub BAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAbout.Click
        AboutBox.Show()
    End Sub

End Class
