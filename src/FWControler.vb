''' <summary>
''' Keeps the wizard's choices in a FlamesWizard and does the work behind each step: the working
''' copy of the choreography file, its type, and at the end the SCL script and the flames report.
''' </summary>
Public Class FWControler
    Private pFlamesWizard As New FlamesWizard
    Private pFilesManager As New FilesManager
    Private ActualStep As Integer = 1
    ''' <summary>
    ''' The working copy of the choreography file, read through Jet.
    ''' </summary>
    Private MDBFilePath As String = AppDomain.CurrentDomain.BaseDirectory & "ZendeLor.mdb"

    Public Function getFlamesWizard() As FlamesWizard
        Return pFlamesWizard
    End Function

    Public Sub increaseActualStep()
        ActualStep = ActualStep + 1
    End Sub

    ''' <summary>
    ''' Keeps the path, offers the SCL path beside it, makes the working copy and returns the file
    ''' type found in it.
    ''' </summary>
    Public Function addFOFilePath(ByVal FOFilePath As String) As String
        pFlamesWizard.FOFilePath = FOFilePath
        pFlamesWizard.SCLFilePDefault = pFilesManager.getFilePathAndName(FOFilePath) & ".scl"
        pFilesManager.SaveFOFileCopyMDB(FOFilePath, MDBFilePath)
        Dim pFlameReport As New FlameReport
        pFlamesWizard.FileType = pFlameReport.checkFileType(MDBFilePath, IO.Path.GetExtension(FOFilePath))
        Return pFlamesWizard.FileType
    End Function

    Public Function getFileName() As String
        Return pFilesManager.getFileName(pFlamesWizard.FOFilePath)
    End Function

    Public Sub addMusicFilePath(ByVal MusicFilePath As String)
        pFlamesWizard.MusicFileP = MusicFilePath
    End Sub

    ''' <summary>
    ''' Keeps the path and returns whether a file already stands there.
    ''' </summary>
    Public Function addSCLFilePath(ByVal SCLFilePath As String) As Boolean
        pFlamesWizard.SCLFileP = SCLFilePath
        Return pFilesManager.checkExistsFile(SCLFilePath)
    End Function

    Public Sub addUseColorsOrLPG(ByVal LPG As Boolean)
        pFlamesWizard.UseLPG = LPG
    End Sub

    ''' <summary>
    ''' Keeps the report mode (0 none, 1 TXT, 2 Word) and the maximum seconds, puts the report beside
    ''' the SCL file and returns whether that report file already exists.
    ''' </summary>
    Public Function CreateFSReportFile(ByVal SecReport As Integer, ByVal MaxSecs As Integer) As Boolean
        pFlamesWizard.SecReport = SecReport
        pFlamesWizard.MaxSecs = MaxSecs
        If SecReport = 1 Then
            pFlamesWizard.TXTFPath = pFilesManager.getFilePathAndName(pFlamesWizard.SCLFileP) & ".txt"
            Return pFilesManager.checkExistsFile(pFlamesWizard.TXTFPath)
        ElseIf SecReport = 2 Then
            pFlamesWizard.DOCFPath = pFilesManager.getFilePathAndName(pFlamesWizard.SCLFileP) & ".doc"
            Return pFilesManager.checkExistsFile(pFlamesWizard.DOCFPath)
        End If
        Return False
    End Function

    Public Function getFlamesDurations() As String()
        Return New String() {pFlamesWizard.FlameDuration1, pFlamesWizard.FlameDuration2}
    End Function

    Public Sub addFlamesDurations(ByVal FlameDuration1 As Double, ByVal FlameDuration2 As Double)
        pFlamesWizard.FlameDuration1 = FlameDuration1.ToString
        pFlamesWizard.FlameDuration2 = FlameDuration2.ToString
    End Sub

    ''' <summary>
    ''' Writes the SCL script for the file's type and then the chosen report, removes the working
    ''' copies and returns the message to show: an "ERROR! ..." text when the script could not be
    ''' made, else what was created.
    ''' </summary>
    Public Function createSCLFile() As String
        Dim fw As FlamesWizard = pFlamesWizard
        Dim FileName As String = pFilesManager.getFileName(fw.FOFilePath)
        Dim FileExt As String = IO.Path.GetExtension(fw.FOFilePath)
        Dim pFlameReport As New FlameReport
        Dim Report As String
        ' The older step forms have no durations step, so an empty duration counts as 0.
        Dim FlameDuration1 As Double = If(fw.FlameDuration1 = "", 0, CDbl(fw.FlameDuration1))
        Dim FlameDuration2 As Double = If(fw.FlameDuration2 = "", 0, CDbl(fw.FlameDuration2))

        If fw.FileType = "Lights" Then
            Report = pFlameReport.WriteReportLights(MDBFilePath, FileName, FileExt, fw.MusicFileP)
        ElseIf fw.FileType = "Flames" Then
            Report = pFlameReport.WriteReportFlames(MDBFilePath, FileName, FileExt, fw.MusicFileP, fw.UseLPG, fw.MaxSecs, FlameDuration1, FlameDuration2)
        Else
            Report = pFlameReport.WriteReportFL(MDBFilePath, FileName, FileExt, fw.MusicFileP, fw.UseLPG, fw.MaxSecs, FlameDuration1, FlameDuration2)
        End If

        If Not Report.StartsWith("ERROR!") Then
            Report = pFilesManager.exportToSCL(fw.SCLFileP, Report)
        End If

        If Not Report.StartsWith("ERROR!") And fw.SecReport <> 0 Then
            Dim pReport As New FlamesSecSummaryRep
            Dim created As Boolean
            If fw.SecReport = 1 Then
                created = pReport.CreateTxtFile(MDBFilePath, fw.TXTFPath, FileName, FileExt, fw.UseLPG, fw.MaxSecs, FlameDuration1, FlameDuration2)
            Else
                created = pReport.CreateDocFile(MDBFilePath, fw.DOCFPath, FileName, FileExt, fw.UseLPG, fw.MaxSecs, FlameDuration1, FlameDuration2)
            End If
            If created Then
                Report = Report & vbCrLf & "Flames Seconds Report was successfully created."
            Else
                Report = "ERROR! trying to create the Flames Seconds Report file."
            End If
        End If

        pFilesManager.removeMDBCopy(MDBFilePath)
        pFlameReport.RemoveDataMDB()
        Return Report
    End Function
End Class
