Public NotInheritable Class License


    ''' <summary>
    ''' Centres on the primary screen's working area with integer division, e.g. (1040 - 240) \ 2 =
    ''' 400.
    ''' </summary>
    Private Sub License_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centrar el formulario
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2

        ' Poner el título del formulario
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ' Used only when the assembly has no title.
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)

    End Sub
    Private Sub License_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Runs on every close, including the title-bar button, so the licence manager is always
        ' handed back and the about window re-enabled.
        AboutBox.getLicenseMng(pLicenseMng)
        AboutBox.Enabled = True
    End Sub

    ' Obtener los objetos necesarios (AboutBox)
    Private pLicenseMng As LicenseMng                                           ' Gestor de licencias
    ''' <summary>
    ''' Must be called before OK is pressed, since BOk_Click relies on pLicenseMng; passing Nothing
    ''' fails on the next line.
    ''' </summary>
    Public Sub getLicenseMng(ByVal pLicenseMng As LicenseMng)

        Me.pLicenseMng = pLicenseMng

        Me.TBSerialNum.Text = Me.pLicenseMng.LMLicFile.LicSerialNum     ' Obtenemos el numero de serie para mostrarlo

    End Sub

    ' Botón aceptar
    Private Sub BOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOk.Click
        Dim sProduct As String
        Dim sSerialNum As String
        Dim sKeyCode As String
        Dim bCorrect As Boolean
        sProduct = Me.TBProductNum.Text          ' Numero de producto a licenciar
        sSerialNum = Me.TBSerialNum.Text
        sKeyCode = Me.TBKeyCode.Text

        ' An empty key is refused before the licence manager is called, and the window stays open.
        If sKeyCode = "" Then
            MessageBox.Show("Please, introduce the Key Code", "ZendeLor Flames Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Licenciar el producto
        bCorrect = pLicenseMng.LicenseProduct(sKeyCode)                 ' Licenciamos el producto
        ' Only the key code goes to the licence manager; on failure the window stays open for
        ' another try.
        If bCorrect Then
            ' correcto -->  licenciado el producto
            MessageBox.Show("Correct Registration Serial Number!", "ZendeLor Flames Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AboutBox.getLicenseMng(pLicenseMng)      ' Llevamos el objeto pLicenseMng
            Me.Close()
            AboutBox.getLicenseMng(pLicenseMng)      ' Llevamos el objeto pLicenseMng
            AboutBox.Enabled = True                  ' Ya podemos utilizar la aplicacion 
        Else
            ' incorrecto 
            MessageBox.Show("Invalid Registration Serial Number!", "ZendeLor Flames Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ' Botón cancelar
    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Me.Close()
        AboutBox.getLicenseMng(pLicenseMng)                              ' Llevamos el objeto pLicenseMng
        AboutBox.Enabled = True                                           ' Ya podemos utilizar la aplicacion 
    End Sub

End Class
