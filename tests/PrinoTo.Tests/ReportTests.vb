Imports System.IO
Imports Xunit

''' <summary>
''' The flames report of step 5, written at Create after the script.
''' </summary>
<Collection("Program")>
Public Class ReportTests

    ''' <summary>
    ''' 004BLU_A twice for 0.5 s, the group 1BL_AGM (004BLU_A, 028BLU_G, 052BLU_M) for its Comment's
    ''' 2.03125 s, 002YEL_A last for 1 s; the maximum is 2 seconds.
    ''' </summary>
    Private Function Create(ByVal report As Integer) As FlamesWizard
        ' 004BLU_A is used three times: 0.5 s at 1000 ms, 0.5 s at 2000 ms, and 2.03125 s as a
        ' member of 1BL_AGM. That gives 3.03125 s over 3 uses.
        Dim choreographyFile As String = Choreography.Write(Path.Combine(NewFolder(), "Show.fir"), _
            {1000, Nothing, "004BLU_A"}, {2000, Nothing, "004BLU_A"}, {2000, "2.03125", "1BL_AGM"}, {3000, Nothing, "002YEL_A"})
        ' The report argument picks the format (1 is read through TXTFPath, 2 through DOCFPath).
        ' The maximum of 2 s decides which codes get the (*) mark.
        Dim controler As FWControler = Wizard(choreographyFile, False, report, 2)
        ' With a report chosen, both success messages come back joined by vbCrLf. With report 0
        ' only the first one is returned.
        Assert.Equal("Flames Choreography Report was successfully created." & vbCrLf & _
                     "Flames Seconds Report was successfully created.", controler.createSCLFile())
        Return controler.getFlamesWizard()
    End Function

    <Fact>
    Public Sub TxtReportGivesSecondsAndTimesPerCode()
        Dim lines() As String = File.ReadAllLines(Create(1).TXTFPath)

        Dim rows As New List(Of String)
        For Each line As String In lines
            ' Only table rows begin with "| ". Trimming each cell removes the column padding, so
            ' the expected rows carry no widths, and the empty first and last cells keep the outer
            ' bars.
            If line.StartsWith("| ") Then rows.Add(String.Join("|", Array.ConvertAll(line.Split("|"c), Function(cell) cell.Trim())))
        Next
        ' 3.03125 and 2.03125 are both above the 2-second maximum and get (*), while 002YEL_A's 1
        ' s does not. The group's members are listed after the single codes.
        Assert.Equal({"|Flame  Code|Seconds Used|# of Times Used|", "|004BLU_A (*)|3.03125|3|", "|002YEL_A|1|1|", _
                      "|028BLU_G (*)|2.03125|1|", "|052BLU_M (*)|2.03125|1|"}, rows)
        Assert.Equal("(*) Flame Code is being used more than 2 seconds.", lines.Last())
    End Sub

    <Fact>
    Public Sub WordReportHasATableRowForEveryCode()
        Dim lines() As String = File.ReadAllLines(Create(2).DOCFPath)

        ' The .doc report is read back as plain text: a title, the choreography file name,
        ' tab-separated rows, and the footnote as the last line.
        Assert.Equal({"ZendeLor Flames Wizard [v1.0]", "Show.fir", "", _
                      "Flame Code" & vbTab & "Seconds Used" & vbTab & "# of Times Used", _
                      "004BLU_A (*)" & vbTab & "3.03125" & vbTab & "3", _
                      "002YEL_A" & vbTab & "1" & vbTab & "1", _
                      "028BLU_G (*)" & vbTab & "2.03125" & vbTab & "1", _
                      "052BLU_M (*)" & vbTab & "2.03125" & vbTab & "1", _
                      "   ", "", "(*) Flame Code is being used more than 2 seconds."}, lines)
    End Sub

End Class
