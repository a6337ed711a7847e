Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' The tests share the program's folder (Data.dat, Data.mdb and the working copy beside the exe), so
''' they run one at a time in this collection.
''' </summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFolder)
End Class

''' <summary>
''' The program names its files as BaseDirectory &amp; "Data.dat", as the exe's own domain ends the
''' folder with a separator. The domain that the test runner makes under Mono does not, so it gets
''' one here.
''' </summary>
Public Class ProgramFolder
    Public Sub New()
        Dim setup As AppDomainSetup = CType(GetType(AppDomain).GetProperty("SetupInformationNoCopy", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(AppDomain.CurrentDomain), AppDomainSetup)
        If Not setup.ApplicationBase.EndsWith("/") Then setup.ApplicationBase = setup.ApplicationBase & "/"
    End Sub
End Class

''' <summary>
''' Writes choreography files in this build's format (a SQLite database with a FireData or
''' ScriptData table) and reads back what the program wrote.
''' </summary>
Public Module Choreography

    ''' <summary>
    ''' A new empty folder for one test.
    ''' </summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "prinoto-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Each cue is (milliseconds, comment or Nothing, description); the vendor number is taken from
    ''' the code: LT for a light code, FLAMES otherwise.
    ''' </summary>
    Public Function Write(ByVal filePath As String, ByVal ParamArray cues As Object()()) As String
        Dim table As String = If(filePath.EndsWith(".scr"), "ScriptData", "FireData")
        Using cn As New SqliteConnection("Data Source=" & filePath & ";Version=3")
            cn.Open()
            Using cmd As New SqliteCommand("CREATE TABLE " & table & " (LaunchTimeMS INTEGER, LaunchTime INTEGER, LaunchTimeText TEXT, Comment TEXT, Location TEXT, Description TEXT, VendorNumber TEXT, ScriptTimeMS INTEGER)", cn)
                cmd.ExecuteNonQuery()
            End Using
            For Each cue As Object() In cues
                Dim ms As Integer = CInt(cue(0))
                Using cmd As New SqliteCommand("INSERT INTO " & table & " VALUES (?, ?, ?, ?, ?, ?, ?, ?)", cn)
                    For Each value As Object In New Object() {ms, ms, TimeSpan.FromMilliseconds(ms).ToString("hh\:mm\:ss\.fff"), If(cue(1), DBNull.Value), "P1", cue(2), If(CStr(cue(2)).StartsWith("LIGHT"), "LT-1", "FLAMES-1"), ms}
                        cmd.Parameters.Add(New SqliteParameter() With {.Value = value})
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return filePath
    End Function

    ''' <summary>
    ''' Steps 1 to 6 as PrinoTo takes them: choreography, music, SCL path, colours, report,
    ''' durations 0.5 and 0.3.
    ''' </summary>
    Public Function Wizard(ByVal choreography As String, ByVal lpg As Boolean, ByVal report As Integer, ByVal maxSecs As Integer) As FWControler
        Dim controler As New FWControler
        controler.addFOFilePath(choreography)
        controler.addMusicFilePath("/music/show.wav")
        controler.addSCLFilePath(controler.getFlamesWizard().SCLFilePDefault)
        controler.addUseColorsOrLPG(lpg)
        controler.CreateFSReportFile(report, maxSecs)
        controler.addFlamesDurations(0.5, 0.3)
        Return controler
    End Function

    ''' <summary>
    ''' Runs the action, giving each message box that it shows the reply; returns how many it showed.
    ''' </summary>
    Public Function Answer(ByVal reply As DialogResult, ByVal action As Action) As Integer
        Dim answered As New List(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If box.Modal And Not answered.Contains(box) Then answered.Add(box) : box.DialogResult = reply
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return answered.Count
    End Function

    ''' <summary>
    ''' The cues of an SCL script after the show header (MEM:1), each as its TYPE, TIMES, NAME and
    ''' channel lines joined by "|", as "TYPE:Flame|TIMES:1000,00:00:01.00,1.5,|NAME:004BLU_A|CHAN:4a255,".
    ''' </summary>
    Public Function Cues(ByVal sclPath As String) As String()
        Dim result As New List(Of String)
        Dim lines() As String = File.ReadAllLines(sclPath)
        For i As Integer = 0 To lines.Length - 1
            If lines(i).StartsWith("MEM:") And lines(i) <> "MEM:1" Then
                result.Add(lines(i + 1) & "|" & lines(i + 3) & "|" & lines(i + 4) & "|" & lines(i + 6))
            End If
        Next
        Return result.ToArray()
    End Function

End Module
