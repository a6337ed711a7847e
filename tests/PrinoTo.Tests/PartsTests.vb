Imports System.IO
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' The start, the licence check, the code tables and the paths that the wizard rests on.
''' </summary>
<Collection("Program")>
Public Class PartsTests

    ''' <summary>
    ''' Each of the nine forms is built, checked only for a non-null Icon, and disposed at once, so
    ''' no window stays open for the later tests that share the program's folder.
    ''' </summary>
    <Fact>
    Public Sub EveryFormIsMadeWithItsResources()
        For Each form As Windows.Forms.Form In New Windows.Forms.Form() {New Global.PrinoTo.PrinoTo, New AboutBox, New Global.PrinoTo.License, _
                New ZendeLorFile, New MusicFile, New SCLFilePath, New AllColorsOrLPG, New FlamesSecReport, New FlamesRepsummary}
            Assert.NotNull(form.Icon)
            form.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Each of the four keys must be refused, and a refused key must leave LicLicensed false, keep
    ''' License.lic in the startup folder and leave no License.lic.bac beside it.
    ''' </summary>
    <Theory>
    <InlineData("157G3-ZZZZ-ZZZZ")>
    <InlineData("157G3ZZZZZZZZZZZZZZ")>
    <InlineData("999G3-ZZZZ-ZZZZ-ZZZ")>
    <InlineData("157G3-ZZZZ-ZZZZ-ZZZ")>
    Public Sub WrongKeyLeavesTheProductUnlicensed(ByVal key As String)
        Dim manager As New LicenseMng
        manager.setLicenseFile()

        Assert.False(manager.LicenseProduct(key))
        Assert.False(manager.LMLicFile.LicLicensed)
        Assert.True(File.Exists(Path.Combine(Windows.Forms.Application.StartupPath, "License.lic")))
        Assert.False(File.Exists(Path.Combine(Windows.Forms.Application.StartupPath, "License.lic.bac")))
    End Sub

    <Fact>
    Public Sub CodeTablesAgreeWithDataDat()
        Dim database As New FlameCodes
        Dim tables As New FlameCodes2
        Dim codes As New List(Of String)
        ' Joining "Data.dat" straight onto BaseDirectory only works because the ProgramFolder
        ' fixture has already given that folder a trailing slash.
        Using cn As New SqliteConnection("Data Source=" & AppDomain.CurrentDomain.BaseDirectory & "Data.dat;Version=3")
            cn.Open()
            Using reader As SqliteDataReader = New SqliteCommand("select code from Flame", cn).ExecuteReader()
                While reader.Read()
                    codes.Add(reader.GetString(0))
                End While
            End Using
        End Using

        ' The Flame table must hold exactly 4 * (52 + 40) = 368 codes, so a row added or removed
        ' fails here before any per-code check.
        Assert.Equal(4 * (52 + 40), codes.Count)
        For Each code As String In codes
            Assert.Equal(database.getChannelsFromCode(code), tables.getChannelsFromCode(code))
            Assert.Equal(database.convertColorToYellowCode(code), tables.convertColorToYellowCode(code))
            ' A code whose first three characters are not all digits is handled as a group, such
            ' as 1BL_AGM, as against 004BLU_A. The member lists are sorted before comparing, so
            ' only their contents must match.
            If Not code.Substring(0, 3).All(AddressOf Char.IsDigit) Then
                Assert.Equal(tables.getChannelsCodesFromGroupCode(code).OrderBy(Function(c) c), database.getChannelsCodesFromGroupCode(code).OrderBy(Function(c) c))
                ' A group's members together fire the group's channels.
                Dim members As String = ""
                For Each member As String In tables.getChannelsCodesFromGroupCode(code)
                    ' Substring(5) drops the first five characters of each member's channel
                    ' string, and the remainders are appended into one comma-separated run.
                    members = members & tables.getChannelsFromCode(member).Substring(5)
                Next
                ' Both sides are split on commas and sorted. In the scripts, 1BL_AGM fires
                ' 4a255,28a255,52a255 and its members 004BLU_A, 028BLU_G and 052BLU_M each fire
                ' one of these.
                Assert.Equal(tables.getChannelsFromCode(code).Substring(5).Split(","c).OrderBy(Function(c) c), members.Split(","c).OrderBy(Function(c) c))
            End If
        Next
    End Sub

    <Fact>
    Public Sub PathsSplitAtEitherSeparator()
        Dim manager As New FilesManager
        ' Forward-slash and backslash paths split alike: the name comes back without folder or
        ' extension, and the folder keeps its trailing separator.
        Assert.Equal("Show", manager.getFileName("/some/folder/Show.fir"))
        Assert.Equal("/some/folder/", manager.getFilePathOnly("/some/folder/Show.fir"))
        Assert.Equal("Demo", manager.getFileName("C:\Shows\Demo.scl"))
        Assert.Equal("C:\Shows\", manager.getFilePathOnly("C:\Shows\Demo.scl"))
    End Sub

End Class
