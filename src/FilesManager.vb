Imports System.IO

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
' ----- FilesManager class
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
Public Class FilesManager

    ' saving the .FO file in the Private Execete Access DB
    Public Sub SaveFOFileCopyMDB(ByVal ZendeLorFilePath As String, ByVal MDBFilePath As String)
        ' File.Copy without overwrite throws if the destination exists, so any old copy is deleted
        ' first.
        If File.Exists(MDBFilePath) Then
            File.Delete(MDBFilePath)
        End If
        File.Copy(ZendeLorFilePath, MDBFilePath)
    End Sub

    ' get the FO file name only
    Public Function getFileName(ByVal FilePath As String) As String
        ' Assumes a four-character extension such as ".scl"; a path shorter than four characters
        ' makes Remove throw.
        Dim FileName As String = FilePath.Remove(FilePath.Length - 4, 4)
        Dim charArray() As Char
        charArray = FileName.ToCharArray()
        Dim y As Integer = charArray.Length - 1
        Dim length As Integer
        Dim index As Integer
        ' Example: "C:\Shows\Demo.scl" becomes "C:\Shows\Demo", the last separator ("\" or "/") is
        ' at 8, so index 9 and length 4 give "Demo". If no separator is found after the first
        ' character, index and length stay 0 and an empty string is returned.
        While (Not y = 0)
            If charArray(y) = "\" Or charArray(y) = "/" Then
                length = (charArray.Length - y - 1)
                index = y + 1
                Exit While
            End If
            y = y - 1
        End While
        FileName = New String(charArray, index, length)
        Return FileName
    End Function

    ' get the FO file path and name
    Public Function getFilePathAndName(ByVal FilePath As String) As String
        Dim FileName As String = FilePath.Remove(FilePath.Length - 4, 4)
        Return FileName
    End Function

    ' get the FO file path only
    Public Function getFilePathOnly(ByVal FilePath As String) As String
        Dim FileName As String = FilePath.Remove(FilePath.Length - 4, 4)
        Dim charArray() As Char
        charArray = FileName.ToCharArray()
        Dim y As Integer = charArray.Length - 1
        Dim length As Integer
        ' Example: "C:\Shows\Demo.scl" gives length 9 and returns "C:\Shows\", keeping the
        ' trailing separator ("\" or "/").
        While (Not y = 0)
            If charArray(y) = "\" Or charArray(y) = "/" Then
                y = y + 1
                length = y
                Exit While
            End If
            y = y - 1
        End While
        FileName = New String(charArray, 0, length)
        Return FileName
    End Function

    ' remove the MDB file copy from the Directory
    Public Sub removeMDBCopy(ByVal MDBFilePath As String)
        If File.Exists(MDBFilePath) Then
            File.Delete(MDBFilePath)
        End If
    End Sub

    ' Export a given report to an SCL file
    Public Function exportToSCL(ByVal FilePath As String, ByVal FlamesReport As String) As String

        ' Check if SCL file exists
        createSCLFile(FilePath)

        Dim result As String = ""
        Dim text2 As String

        ' CreateText replaces any existing content with the report.
        Dim SW As StreamWriter = File.CreateText(FilePath)
        SW.WriteLine(FlamesReport)
        SW.Flush()
        SW.Close()

        Dim sr As StreamReader = File.OpenText(FilePath)
        Dim text1 As String = sr.ReadLine()
        sr.Close()
        text2 = "'**********************************************************************"
        ' Success depends only on the first line read back, so the report must begin with this
        ' exact asterisk banner line.
        If text1.Equals(text2) Then
            result = "Flames Choreography Report was successfully created."
        Else
            result = "ERROR! trying to create Flames Choreography SCL file."
        End If

        Return result
    End Function

    ' Create the SCL file if it cannot be read
    Private Sub createSCLFile(ByVal FilePath As String)

        Dim x As Boolean
        ' Any failure to open or read, such as a missing file or denied access, leads to creating
        ' an empty file; an exception from that creation is not caught.
        Try
            Dim sr As StreamReader = File.OpenText(FilePath)
            sr.ReadLine()
            sr.Close()
            x = True
        Catch e As Exception
            x = False
        End Try

        If x = False Then
            Dim SW As StreamWriter = File.CreateText(FilePath)
            SW.Close()
        End If
    End Sub

    ' Remove the SCL file if exists
    Public Sub removeSCLFile(ByVal SCLFilePath As String)
        If File.Exists(SCLFilePath) Then
            File.Delete(SCLFilePath)
        End If
    End Sub

    ' Check if given file path exists
    Public Function checkExistsFile(ByVal SCLFilePath As String) As Boolean
        Dim exists As Boolean = False
        If File.Exists(SCLFilePath) Then
            exists = True
        Else
            exists = False
        End If
        Return exists
    End Function

    ' Check if given folder path exists
    Public Function checkExistsFolder(ByVal FolderPath As String) As Boolean
        Dim exists As Boolean = False
        If Directory.Exists(FolderPath) Then
            exists = True
        Else
            exists = False
        End If
        Return exists
    End Function

    ' Create path folder if not exists
    Public Function createCRFolder(ByVal FolderPath As String) As String
        ' Creates any missing parent folders and does nothing if the folder already exists.
        Directory.CreateDirectory(FolderPath)
        Return FolderPath
    End Function

    ' Create MBD file if not exists
    Public Function createMDBFile(ByVal FolderPath As String, ByVal FileName As String) As Boolean
        Dim created As Boolean
        Dim FilePath As String = FolderPath + "\" + FileName + ".mdb"
        created = False
        ' File.Create empties an existing file of this name; Close releases the handle so the
        ' Exists check and later opens can succeed.
        File.Create(FilePath).Close()
        If File.Exists(FilePath) Then
            created = True
        End If
        Return created
    End Function

    ' Check if License.lic exists or not.
    Public Function LicenseFileExists(ByVal FolderPath As String) As Boolean
        Dim FilePath As String = FolderPath + "\" + "License.lic"
        Dim exists As Boolean
        exists = False
        If File.Exists(FilePath) Then
            exists = True
        End If
        Return exists
    End Function

    ' create License file
    Public Function createLicenseFile(ByVal FolderPath As String) As Boolean
        Dim FilePath As String = FolderPath + "\" + "License.lic"
        Dim created As Boolean = False

        ' An existing licence file is emptied here, losing any stored codes.
        File.Create(FilePath).Close()
        If File.Exists(FilePath) Then
            created = True
        End If

        Return created
    End Function

    ' store license file
    Public Function storeLicenseFile(ByVal FolderPath As String, _
        ByVal productNum As String, ByVal serialNumber As String, _
        ByVal KeyCode As String) As Boolean

        Dim FilePath As String = FolderPath + "\" + "License.lic"
        Dim stored As Boolean = False
        Dim pText As String

        ' The labels here set the offsets getLicenseCodes strips (16, 15 and 10 characters), so
        ' they must change together. The text ends in vbCrLf and WriteLine adds another, leaving a
        ' blank last line.
        pText = "Product Number: " + productNum + vbCrLf _
            + "Serial Number: " + serialNumber + vbCrLf _
            + "Key Code: " + KeyCode + vbCrLf

        Dim SW As StreamWriter = File.CreateText(FilePath)
        SW.WriteLine(pText)
        SW.Flush()
        SW.Close()

        Dim sr As StreamReader = File.OpenText(FilePath)
        Dim text1 As String = sr.ReadLine()
        sr.Close()
        Dim text2 As String = "Product Number: 157G3"
        ' Returns True only when the first line matches this fixed product line; the file is
        ' written either way.
        If text1.Equals(text2) Then
            stored = True
        Else
            stored = False
        End If


        Return stored
    End Function

    ' Get license codes
    Public Function getLicenseCodes(ByVal FolderPath As String) As String()
        Dim licenseArray() As String
        Dim charArray() As Char
        Dim FilePath As String = FolderPath + "\" + "License.lic"
        Dim sr As StreamReader = File.OpenText(FilePath)
        ' ReDim with upper bound 2 gives three elements. The file needs at least three lines, each
        ' at least as long as its label, or ToCharArray or New String throws.
        ReDim licenseArray(2)
        licenseArray(0) = sr.ReadLine()
        charArray = licenseArray(0).ToCharArray()
        licenseArray(0) = New String(charArray, 16, charArray.Length - 16)
        licenseArray(1) = sr.ReadLine()
        charArray = licenseArray(1).ToCharArray()
        licenseArray(1) = New String(charArray, 15, charArray.Length - 15)
        licenseArray(2) = sr.ReadLine()
        charArray = licenseArray(2).ToCharArray()
        licenseArray(2) = New String(charArray, 10, charArray.Length - 10)
        sr.Close()
        Return licenseArray
    End Function

End Class
