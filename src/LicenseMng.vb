' Keeps License.lic next to the executable and feeds its contents to one LicenseFile instance.
' setLicenseFile creates the file on the first run, or replaces it with License.lic.bac when that
' backup exists. It then reads the serial and key back from the file and rechecks the key.
' LicenseProduct validates a new key and, on success, writes it to the backup, which the next
' setLicenseFile call moves into place. Each line of the file is one labelled field encoded with
' ToHex.
Imports System.IO
Public Class LicenseMng
    Private LicFile As New LicenseFile

    ''' <summary>
    ''' On the first run the new file's key line holds only its label, because KeyCode is still
    ''' Nothing. The stripped key is therefore empty, and no check runs.
    ''' </summary>
    Public Sub setLicenseFile()
        Dim AppPath As String = Application.StartupPath
        Dim result As Boolean
        Dim licArray() As String ' 1 = SerialNumber   2 = KeyCode

        If LicenseFileExists() = False Then
            result = storeLicenseFile(False)
        Else
            If LicenseFileBackUpExists() = True Then CopyBackUpToLicFile()
        End If

        licArray = getLicenseCodes(AppPath)
        LicFile.LicSerialNum = licArray(1)
        If licArray(2) <> "" Then LicFile.checkLicense(licArray(2))

    End Sub

    Public ReadOnly Property LMLicFile() As LicenseFile
        Get
            Return LicFile
        End Get
    End Property

    ''' <summary>
    ''' A successful check writes the backup file rather than License.lic itself.
    ''' </summary>
    Public Function LicenseProduct(ByVal KeyCode As String) As Boolean
        Dim Successful As Boolean
        LicFile.checkLicense(KeyCode)
        Successful = LicFile.LicLicensed
        If Successful = True Then storeLicenseFile(True)
        Return Successful
    End Function

    ''' <summary>
    ''' SerialNum is regenerated from today's date before writing. The return value reports whether
    ''' the first line reads back as the hex form of the product line.
    ''' </summary>
    Private Function storeLicenseFile(ByVal restore As Boolean) As Boolean
        Dim AppPath As String = Application.StartupPath & "\License.lic"

        Dim fpn, fsn, fkc As String
        Dim correct As Boolean = False

        LicFile.getSerialNumber()
        fpn = "Product Number: " & LicFile.LicProductNum
        fsn = "Serial Number: " & LicFile.LicSerialNum
        fkc = "Key Code: " & LicFile.LicKeyCode

        ' hexLine already ends with a line break and WriteLine adds another, so the written file
        ' ends with an empty line.
        Dim hexLine As String = "" & _
                                LicFile.ToHex(fpn) & vbCrLf & _
                                LicFile.ToHex(fsn) & vbCrLf & _
                                LicFile.ToHex(fkc) & vbCrLf
        If restore = True Then AppPath = Application.StartupPath & "\License.lic.bac"
        Dim strWriter As StreamWriter = File.CreateText(AppPath)
        strWriter.WriteLine(hexLine)
        strWriter.Flush()
        strWriter.Close()

        Dim reader As StreamReader = File.OpenText(AppPath)
        Dim LicStr As String = reader.ReadLine()
        Dim checkString As String = LicFile.ToHex("Product Number: 157G3")
        If LicStr.Equals(checkString) Then
            correct = True
        Else
            correct = False
        End If
        reader.Close()
        Return correct
    End Function

    Private Function LicenseFileExists() As Boolean
        Dim result As Boolean = False
        Dim AppPath As String = Application.StartupPath & "\License.lic"
        If File.Exists(AppPath) Then result = True
        Return result
    End Function

    Private Function LicenseFileBackUpExists() As Boolean
        Dim result As Boolean = False
        Dim AppPath As String = Application.StartupPath & "\License.lic"
        Dim AppBack As String = Application.StartupPath & "\License.lic.bac"
        If File.Exists(AppBack) Then result = True
        Return result
    End Function

    Private Sub CopyBackUpToLicFile()
        Dim AppPath As String = Application.StartupPath & "\License.lic"
        Dim AppBack As String = Application.StartupPath & "\License.lic.bac"

        ' The backup text is read before either file is deleted and is then written to
        ' License.lic. A later setLicenseFile call therefore finds no backup.
        Dim tempString As String = System.IO.File.ReadAllText(AppBack)
        File.Delete(AppPath)
        File.Delete(AppBack)

        Dim strWriter As StreamWriter = File.CreateText(AppPath)
        strWriter.WriteLine(tempString)
        strWriter.Flush()
        strWriter.Close()
    End Sub

    ''' <summary>
    ''' Each decoded line's label is stripped by its length: 'Product Number: ' is 16 characters,
    ''' 'Serial Number: ' is 15 and 'Key Code: ' is 10. A line holding only 'Key Code: ' thus yields
    ''' an empty key. Index 0 holds the product number.
    ''' </summary>
    Private Function getLicenseCodes(ByVal FolderPath As String) As String()
        Dim strPath As String = FolderPath & "\License.lic"
        Dim reader As StreamReader = File.OpenText(strPath)
        Dim licChars() As Char
        Dim LicArray(2) As String

        LicArray(0) = reader.ReadLine
        LicArray(0) = LicFile.ToAsc(LicArray(0))
        licChars = LicArray(0).ToCharArray
        LicArray(0) = New String(licChars, 16, licChars.Length - 16)

        LicArray(1) = reader.ReadLine
        LicArray(1) = LicFile.ToAsc(LicArray(1))
        licChars = LicArray(1).ToCharArray
        LicArray(1) = New String(licChars, 15, licChars.Length - 15)

        LicArray(2) = reader.ReadLine
        LicArray(2) = LicFile.ToAsc(LicArray(2))
        licChars = LicArray(2).ToCharArray
        LicArray(2) = New String(licChars, 10, licChars.Length - 10)

        Return LicArray
    End Function
End Class
