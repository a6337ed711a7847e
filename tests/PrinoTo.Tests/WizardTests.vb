Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The wizard's steps through FWControler, as PrinoTo calls it, on choreography files made here.
''' </summary>
<Collection("Program")>
Public Class WizardTests

    Private Function FlamesFile(ByVal folder As String) As String
        ' Two cues share 1000 ms and so become one script cue. Comment "2.5" sets the group's
        ' duration, and the last cue's Comment "0" ends up as 1 s in the script.
        Return Choreography.Write(Path.Combine(folder, "Show.fir"), _
            {1000, Nothing, "004BLU_A"}, {1000, Nothing, "001RED_A"}, {3500, "2.5", "1BL_AGM"}, _
            {4000, Nothing, "002YEL_A"}, {4600, "0", "003GRN_A"})
    End Function

    <Theory>
    <InlineData("Show.fir", "004BLU_A", "1RD_ALL", "Flames")>
    <InlineData("Show.scr", "LIGHT_01", "LIGHT_02", "Lights")>
    <InlineData("Show.fir", "LIGHT_01", "003GRN_A", "Flames and Lights")>
    Public Sub ChoreographyTypeIsFoundFromItsCues(ByVal name As String, ByVal code1 As String, ByVal code2 As String, ByVal type As String)
        ' The file type comes from the codes, not the extension: flame codes give Flames, LIGHT
        ' codes in a .scr give Lights, and a mix in a .fir gives "Flames and Lights".
        Dim choreographyFile As String = Choreography.Write(Path.Combine(NewFolder(), name), {1000, Nothing, code1}, {2000, Nothing, code2})
        Dim controler As New FWControler
        Assert.Equal(type, controler.addFOFilePath(choreographyFile))
        ' The default script path is the choreography path with .scl. The durations stay empty
        ' until addFlamesDurations is called.
        Assert.Equal(Path.ChangeExtension(choreographyFile, ".scl"), controler.getFlamesWizard().SCLFilePDefault)
        Assert.Equal({"", ""}, controler.getFlamesDurations())
    End Sub

    <Fact>
    Public Sub FlamesScriptMergesSameTimeCuesAndTimesEachCue()
        ' Report 0 means createSCLFile returns only the script message. maxSecs 60 appears in the
        ' script as MAXSECS:60.
        Dim controler As FWControler = Wizard(FlamesFile(NewFolder()), False, 0, 60)
        Dim fw As FlamesWizard = controler.getFlamesWizard()

        Assert.Equal("Flames Choreography Report was successfully created.", controler.createSCLFile())
        Dim script() As String = File.ReadAllLines(fw.SCLFileP)
        Assert.Contains("SHOW:Show", script)
        Assert.Contains("VAR:/music/show.wav", script)
        Assert.Contains("MAXSECS:60", script)
        ' The closing "Last" cue sits at the final cue's time plus its duration: 4600 + 1 s =
        ' 5600. Each time also carries its text form, as 3500 becoming 00:00:03.50.
        Assert.Equal({"TYPE:Flame|TIMES:1000,00:00:01.00,2,|NAME:004BLU_A,001RED_A|CHAN:4a255,1a255,", _
                      "TYPE:Flame|TIMES:3500,00:00:03.50,2.5,|NAME:1BL_AGM|CHAN:4a255,28a255,52a255,", _
                      "TYPE:Flame|TIMES:4000,00:00:04.00,0.3,|NAME:002YEL_A|CHAN:2a255,", _
                      "TYPE:Flame|TIMES:4600,00:00:04.60,1,|NAME:003GRN_A|CHAN:3a255,", _
                      "TYPE:Flame|TIMES:5600,0,0,|NAME:Last|CHAN:"}, Cues(fw.SCLFileP))
    End Sub

    <Fact>
    Public Sub LPGTurnsEveryFlameCodeIntoItsYellowPartner()
        ' Passing True for lpg converts the codes before the script is written.
        Dim controler As FWControler = Wizard(FlamesFile(NewFolder()), True, 0, 60)

        controler.createSCLFile()
        ' Every single flame code becomes 002YEL_A, and merged names keep the duplicate, as in
        ' "002YEL_A,002YEL_A". The group 1BL_AGM becomes 1YE_AGM with channels 2, 26 and 50.
        Assert.Equal({"TYPE:Flame|TIMES:1000,00:00:01.00,2,|NAME:002YEL_A,002YEL_A|CHAN:2a255,2a255,", _
                      "TYPE:Flame|TIMES:3500,00:00:03.50,2.5,|NAME:1YE_AGM|CHAN:2a255,26a255,50a255,", _
                      "TYPE:Flame|TIMES:4000,00:00:04.00,0.3,|NAME:002YEL_A|CHAN:2a255,", _
                      "TYPE:Flame|TIMES:4600,00:00:04.60,1,|NAME:002YEL_A|CHAN:2a255,", _
                      "TYPE:Flame|TIMES:5600,0,0,|NAME:Last|CHAN:"}, Cues(controler.getFlamesWizard().SCLFileP))
    End Sub

    <Fact>
    Public Sub LightsScriptLastsEachCueToTheNext()
        Dim choreographyFile As String = Choreography.Write(Path.Combine(NewFolder(), "Lights.scr"), _
            {1000, Nothing, "LIGHT_01"}, {1000, Nothing, "LIGHT_02"}, {2500, Nothing, "LIGHT_16"})
        ' Only steps 1 to 3 are taken, with no colours, report or durations, yet createSCLFile
        ' still writes a lights script.
        Dim controler As New FWControler
        controler.addFOFilePath(choreographyFile)
        controler.addMusicFilePath("/music/show.wav")
        controler.addSCLFilePath(controler.getFlamesWizard().SCLFilePDefault)

        Assert.Equal("Flames Choreography Report was successfully created.", controler.createSCLFile())
        Assert.Contains("TYPE:Lights", File.ReadAllLines(controler.getFlamesWizard().SCLFileP))
        ' The 1000 ms cue lasts until the next cue: 2500 - 1000 = 1.5 s. The final cue gets 1 s,
        ' so Last falls at 3500.
        Assert.Equal({"TYPE:Light|TIMES:1000,00:00:01.00,1.5,|NAME:LIGHT_01,LIGHT_02|CHAN:209a255,210a255,", _
                      "TYPE:Light|TIMES:2500,00:00:02.50,1,|NAME:LIGHT_16|CHAN:224a255,", _
                      "TYPE:Light|TIMES:3500,0,0,|NAME:Last|CHAN:"}, Cues(controler.getFlamesWizard().SCLFileP))
    End Sub

    ''' <summary>
    ''' With LPG and a report: the lights keep their codes, and a flame cue at a light cue's time with
    ''' the same duration joins it, whatever the duration of the flame group before.
    ''' </summary>
    <Fact>
    Public Sub MixedScriptTypesEachCue()
        Dim choreographyFile As String = Choreography.Write(Path.Combine(NewFolder(), "Mixed.fir"), _
            {1000, "2", "004BLU_A"}, {2000, Nothing, "LIGHT_01"}, {2000, Nothing, "001RED_A"}, {3000, Nothing, "LIGHT_02"})
        ' LPG and a TXT report are both on. The lights must keep their own codes while only the
        ' flame codes are converted.
        Dim controler As FWControler = Wizard(choreographyFile, True, 1, 60)

        Assert.Equal("Flames Choreography Report was successfully created." & vbCrLf & _
                     "Flames Seconds Report was successfully created.", controler.createSCLFile())
        ' 004BLU_A becomes 002YEL_A and keeps its Comment's 2 s. The converted 001RED_A joins
        ' LIGHT_01 at 2000 ms under TYPE:Light. Because the cues are mixed, the Last cue is typed
        ' "Flames and Lights".
        Assert.Equal({"TYPE:Flame|TIMES:1000,00:00:01.00,2,|NAME:002YEL_A|CHAN:2a255,", _
                      "TYPE:Light|TIMES:2000,00:00:02.00,0.5,|NAME:LIGHT_01,002YEL_A|CHAN:209a255,2a255,", _
                      "TYPE:Light|TIMES:3000,00:00:03.00,1,|NAME:LIGHT_02|CHAN:210a255,", _
                      "TYPE:Flames and Lights|TIMES:4000,0,0,|NAME:Last|CHAN:"}, Cues(controler.getFlamesWizard().SCLFileP))
    End Sub

    <Theory>
    <InlineData("soon", "004BLU_A", "ERROR! Comment Column, within ZendeLor Coreography File, must have numbers")>
    <InlineData(Nothing, "999BLU_Z", "ERROR! The Flame Codes are not correct.")>
    Public Sub BadChoreographyGivesTheErrorAndNoScript(ByVal comment As String, ByVal code As String, ByVal message As String)
        ' The first cue is valid, so the expected error comes from the second cue's Comment or
        ' code.
        Dim choreographyFile As String = Choreography.Write(Path.Combine(NewFolder(), "Bad.fir"), {1000, Nothing, "001RED_A"}, {2000, comment, code})
        Dim controler As FWControler = Wizard(choreographyFile, False, 1, 60)

        Assert.Equal(message, controler.createSCLFile())
        ' A failed check leaves neither the script nor the TXT report on disk.
        Assert.False(File.Exists(controler.getFlamesWizard().SCLFileP))
        Assert.False(File.Exists(controler.getFlamesWizard().TXTFPath))
    End Sub

    <Fact>
    Public Sub ExistingScriptAndReportFilesAreReported()
        Dim folder As String = NewFolder()
        Dim controler As New FWControler
        controler.addFOFilePath(FlamesFile(folder))
        ' Both methods return whether the target file already exists, so in a new folder each
        ' returns False.
        Assert.False(controler.addSCLFilePath(Path.Combine(folder, "Show.scl")))
        Assert.False(controler.CreateFSReportFile(1, 60))
        ' Empty files are enough, because only their existence is checked.
        File.WriteAllText(Path.Combine(folder, "Show.scl"), "")
        File.WriteAllText(Path.Combine(folder, "Show.doc"), "")

        Assert.True(controler.addSCLFilePath(Path.Combine(folder, "Show.scl")))
        ' Report 2 targets a .doc named after the choreography, beside it.
        Assert.True(controler.CreateFSReportFile(2, 60))
        Assert.Equal(Path.Combine(folder, "Show.doc"), controler.getFlamesWizard().DOCFPath)
    End Sub

    ''' <summary>
    ''' PrinoTo's steps 3 and 5: No to replacing a file, or seconds that are not a number, keep the
    ''' wizard on the step; Yes moves on.
    ''' </summary>
    <Fact>
    Public Sub NoToReplacingOrSecondsThatAreNoNumberKeepTheStep()
        Dim folder As String = NewFolder()
        ' Show.scl and Show.txt already exist, so steps 3 and 5 each ask before replacing a file.
        File.WriteAllText(Path.Combine(folder, "Show.scl"), "")
        File.WriteAllText(Path.Combine(folder, "Show.txt"), "")
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Using form As New Global.PrinoTo.PrinoTo
            form.Show()
            ' The private controler gets the choreography directly, and ActualStep is set to 3, so
            ' steps 1 and 2 are never pressed through.
            CType(form.GetType().GetField("pFWControler", flags).GetValue(form), FWControler).addFOFilePath(FlamesFile(folder))
            Dim actualStep As FieldInfo = form.GetType().GetField("ActualStep", flags)
            Dim pressNext As Action = Sub() form.GetType().GetMethod("BNext_Click", flags).Invoke(form, {Nothing, EventArgs.Empty})
            actualStep.SetValue(form, 3)
            form.Controls.Find("TBSCLFilePath", True)(0).Text = Path.Combine(folder, "Show.scl")

            ' Answering No shows one box and keeps the wizard on step 3.
            Assert.Equal(1, Answer(DialogResult.No, pressNext))
            Assert.Equal(3, actualStep.GetValue(form))
            Assert.Equal(1, Answer(DialogResult.Yes, pressNext))
            ' After Yes, the next press passes step 4 without any box and lands on step 5.
            Assert.Equal(0, Answer(DialogResult.Yes, pressNext))
            Assert.Equal(5, actualStep.GetValue(form))

            ' RBReport picks the TXT report, whose Show.txt already exists.
            CType(form.Controls.Find("RBReport", True)(0), RadioButton).Checked = True
            form.Controls.Find("TBMaxSeconds", True)(0).Text = "soon"
            ' "soon" is not a number: one box is answered OK and the step stays 5.
            Assert.Equal(1, Answer(DialogResult.OK, pressNext))
            Assert.Equal(5, actualStep.GetValue(form))
            form.Controls.Find("TBMaxSeconds", True)(0).Text = "45"
            ' With a valid 45, the existing Show.txt brings up the replace question. No keeps step
            ' 5, and Yes moves on to 6.
            Assert.Equal(1, Answer(DialogResult.No, pressNext))
            Assert.Equal(5, actualStep.GetValue(form))
            Assert.Equal(1, Answer(DialogResult.Yes, pressNext))
            Assert.Equal(6, actualStep.GetValue(form))
        End Using
    End Sub

    <Fact>
    Public Sub SummaryListsEveryChoice()
        Dim folder As String = NewFolder()
        ' LPG on, the TXT report, 45 seconds and the 0.5 and 0.3 durations set by Wizard must each
        ' appear somewhere in the summary text.
        Dim fw As FlamesWizard = Wizard(FlamesFile(folder), True, 1, 45).getFlamesWizard()

        Dim summary As String = fw.getSummary()
        For Each choice As String In {Path.Combine(folder, "Show.fir"), "Flames", "/music/show.wav", Path.Combine(folder, "Show.scl"), _
                                      "Converted to LPG", "TXT File", Path.Combine(folder, "Show.txt"), "45", "0.5", "0.3"}
            Assert.Contains(choice, summary)
        Next
    End Sub

End Class
