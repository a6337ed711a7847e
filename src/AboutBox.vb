''' <summary>
''' An About dialog that centers itself on the primary screen and holds a LicenseMng passed in
''' through getLicenseMng, hiding Register when that manager reports licensed. Register opens
''' License with the same manager and disables this dialog. OK or closing hands the manager back to
''' PrinoTo and re-enables PrinoTo.
''' </summary>
Public NotInheritable Class AboutBox

    Dim pLicenseMng As LicenseMng
    Private Sub AboutBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Integer division centers the form: a 1040-pixel working area and a 300-pixel form give
        ' Top = 370.
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2

        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

    End Sub

    Private Sub AboutBox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closes License in case Register opened it.
        License.Close()

        PrinoTo.getLicenseMng(pLicenseMng)

        PrinoTo.Enabled = True
    End Sub

    ''' <summary>
    ''' Hides Register once LMLicFile reports licensed; the stored manager is what closing hands
    ''' back to PrinoTo.
    ''' </summary>
    Public Sub getLicenseMng(ByVal pLicenseMng As LicenseMng)
        Me.pLicenseMng = pLicenseMng
        If Me.pLicenseMng.LMLicFile.LicLicensed = True Then
            BRegister.Visible = False
        End If
    End Sub

    Private Sub BOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOk.Click
        Me.Close()
        PrinoTo.getLicenseMng(pLicenseMng)

        PrinoTo.Enabled = True
    End Sub

    Private Sub BRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BRegister.Click
        License.Show()
        License.getLicenseMng(pLicenseMng)
        ' This dialog stays disabled while License is open.
        Me.Enabled = False
    End Sub
End Class
