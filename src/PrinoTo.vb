''' <summary>
''' Runs a seven-step wizard in one form that collects a choreography file, a music file, an SCL
''' output path, a colour or LPG choice, report settings and two flame durations, then asks the
''' controller to write the SCL file. ActualStep holds the current step. BNext_Click and BBack_Click
''' validate and save the step being left, then change ActualStep, and showActualStep moves the
''' matching panel into view and fills it from the FlamesWizard object. Each choice is handed to the
''' FWControler when it is made or when its step is left, so the summary and the final create call
''' read it from there. A "Lights" file skips steps 4 to 6 in both directions, and an unlicensed
''' state disables choosing the choreography file on step 1.
''' </summary>
Public Class PrinoTo
    ''' <summary>
    ''' Current wizard step, 1 to 7. Load sets it to 1, and otherwise only BNext_Click and
    ''' BBack_Click change it; showActualStep and OpenFD_FileOk branch on its value.
    ''' </summary>
    Dim ActualStep As Integer
    Dim pFWControler As FWControler
    Dim pLicenseMng As LicenseMng
    ''' <summary>
    ''' Wizard state object fetched once in Load. showActualStep reads it to refill steps 3, 4, 5
    ''' and 7 with earlier choices.
    ''' </summary>
    Dim fw As FlamesWizard
    ''' <summary>
    ''' Text returned by the controller for the chosen choreography file. The exact value "Lights"
    ''' makes navigation skip steps 4 to 6, and showFileType prints it. It stays Nothing until a
    ''' file is picked on step 1.
    ''' </summary>
    Dim FileType As String

    Private Sub PrinoTo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' At 615 pixels wide the form ends before x = 621, so the panels that showActualStep parks
        ' at (621, 268) fall outside the visible area.
        Me.Size = New Size(615, 340)
        Panel1.Dock = DockStyle.Fill
        ' Integer division centres the form in the working area. For a 1920 by 1040 working area,
        ' Top is (1040 - 340) \ 2 = 350 and Left is (1920 - 615) \ 2 = 652.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
       
        ' Step 1 is drawn before fw is assigned below. Case 1 of showActualStep does not read fw,
        ' but starting on a later step would need fw set first.
        ActualStep = 1
        showActualStep()

        pLicenseMng = New LicenseMng()
        pLicenseMng.setLicenseFile()

        pFWControler = New FWControler()
        fw = pFWControler.getFlamesWizard()

        ' Only the unlicensed case is handled here. getLicenseMng applies both states, including
        ' turning the controls back on.
        If Not pLicenseMng.LMLicFile.LicLicensed Then
            LRegister.Visible = True
            BOpenFOFile.Enabled = False
            TBZendeLorFilePath.Enabled = False
        End If
    End Sub

    Private Sub PrinoTo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Replaces the manager created in Load with one supplied by the caller. It then sets the
    ''' register label and the choreography file controls to match its licence state, in either
    ''' direction.
    ''' </summary>
    Public Sub getLicenseMng(ByVal pLicenseMng As LicenseMng)
        Me.pLicenseMng = pLicenseMng
        If Not Me.pLicenseMng.LMLicFile.LicLicensed Then
            LRegister.Visible = True
            BOpenFOFile.Enabled = False
            TBZendeLorFilePath.Enabled = False
        Else
            LRegister.Visible = False
            BOpenFOFile.Enabled = True
            TBZendeLorFilePath.Enabled = True
        End If
    End Sub

    Private Sub BNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BNext.Click
        ' Validation for the step being left runs first. Any check that fails exits before
        ' ActualStep changes, so the user stays on the same panel.
        If ActualStep = 3 Then 'Check if file already exists and stops the process if needed
            If Not checkExistsFile() Then Exit Sub
        ElseIf ActualStep = 4 Then
            ' Step 4 has no failure case; the radio choice is always saved before moving on.
            addChoreographyColors()
        ElseIf ActualStep = 5 Then
            If Not checkCreateReportSeconds() Then Exit Sub
        ElseIf ActualStep = 6 Then
            ' checkFlamesDurations returns 2 on success, which matches no branch below and lets
            ' the step advance.
            Dim flag As Integer = checkFlamesDurations()
            If flag = 0 Then
                MessageBox.Show("Please, input the flames durations.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf flag = 1 Then
                MessageBox.Show("First flame duration should be always smaller than the second.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf flag = -1 Then
                MessageBox.Show("Flames duration should be a number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ActualStep = ActualStep + 1
        ' Leaving step 3 forward yields 4. For a "Lights" file this jumps straight to the summary,
        ' so steps 4, 5 and 6 are never shown or validated.
        If ActualStep = 4 And FileType = "Lights" Then
            ActualStep = 7
        End If
        If ActualStep = 7 Then
            BNext.Enabled = False
        Else
            BNext.Enabled = True
        End If
        showActualStep()
    End Sub

    Private Sub BBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BBack.Click
        If ActualStep = 3 Then 'Check if file already exists and stops the process if needed
            ' Here the result is not used, so going back from step 3 still asks about an existing
            ' file but moves back whatever the answer.
            checkExistsFile()
        ElseIf ActualStep = 4 Then
            addChoreographyColors()
        ElseIf ActualStep = 5 Then
            ' Going back from step 5 or 6 still requires valid input, so an invalid entry blocks
            ' leaving the step in either direction.
            If Not checkCreateReportSeconds() Then Exit Sub
        ElseIf ActualStep = 6 Then
            Dim flag As Integer = checkFlamesDurations()
            If flag = 0 Then
                MessageBox.Show("Please, input the flames durations.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf flag = 1 Then
                MessageBox.Show("First flame duration should be always smaller than the second.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf flag = -1 Then
                MessageBox.Show("Flames duration should be a number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ActualStep = ActualStep - 1
        ' A "Lights" choreography skipped steps 4 to 6 on the way forward, so it does on the way back.
        If ActualStep = 6 And FileType = "Lights" Then
            ActualStep = 3
        End If
        If ActualStep = 1 Then
            BBack.Enabled = False
        Else
            BBack.Enabled = True
        End If
        showActualStep()
    End Sub

    Private Sub BAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BAbout.Click
        ' Shows the shared AboutBox instance, hands it this form's licence manager and disables
        ' this form; nothing in this class enables the form again.
        AboutBox.Show()
        AboutBox.getLicenseMng(pLicenseMng)
        Me.Enabled = False
    End Sub


    Private Sub BCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BCancel.Click
        ' With no choreography path chosen, the form closes without asking.
        If TBZendeLorFilePath.Text = "" Then
            Me.Close()
            Exit Sub
        End If
        Dim answer As MsgBoxResult
        answer = MsgBox("Are you sure you want to close ZendeLor Flames Wizard?", MsgBoxStyle.YesNo)
        If answer = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub BCreate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BCreate.Click
        ' Disabled at once so that a second click cannot start another write while createSCLFile
        ' runs. The form closes afterwards in every outcome.
        BCreate.Enabled = False
        Dim pFlamesWizard As FlamesWizard
        pFlamesWizard = pFWControler.getFlamesWizard()

        ' SecReport 2 is the DOC report choice, as mapped in step 5, and it gets an extra warning
        ' before the write.
        If pFlamesWizard.SecReport = 2 Then
            MessageBox.Show("This process might take long." & vbCrLf & "Please wait till it finishes.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Dim msgError As String = pFWControler.createSCLFile()
        ' createSCLFile returns one message for both outcomes. Any text containing "ERROR"
        ' (case-sensitive) is shown as an error; otherwise the title names the files that
        ' SecReport 0, 1 or 2 implies.
        If msgError.Contains("ERROR") Then
            MessageBox.Show(msgError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf pFlamesWizard.SecReport = 0 Then
            MessageBox.Show(msgError, "SCL File Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf pFlamesWizard.SecReport = 1 Then
            MessageBox.Show(msgError, "SCL & TXT Files Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf pFlamesWizard.SecReport = 2 Then
            MessageBox.Show(msgError, "SCL & DOC Files Successfully Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the panel for ActualStep to (2, 12) and the other six to (621, 268), off the form. It
    ''' also sets the title, restores the step's inputs from earlier choices and sets Next, Back and
    ''' Create for that step. Only step 7 enables Create.
    ''' </summary>
    Private Sub showActualStep()
        Select Case ActualStep
            Case 1 'Step 1: Add ZendeLor file path
                Me.Text = "ZendeLor Flames Wizard [v1.0] - ZendeLor Choreography"
                PStep1.Location = New System.Drawing.Point(2, 12)
                PStep2.Location = New System.Drawing.Point(621, 268)
                PStep3.Location = New System.Drawing.Point(621, 268)
                PStep4.Location = New System.Drawing.Point(621, 268)
                PStep5.Location = New System.Drawing.Point(621, 268)
                PStep6.Location = New System.Drawing.Point(621, 268)
                PStep7.Location = New System.Drawing.Point(621, 268)
                ' Next depends only on whether a path has been entered.
                If TBZendeLorFilePath.Text <> "" Then
                    BNext.Enabled = True
                Else
                    BNext.Enabled = False
                End If
                BBack.Enabled = False
                BCreate.Enabled = False
            Case 2 'Step2: Add Music file path
                Me.Text = "ZendeLor Flames Wizard [v1.0] - Music File"
                PStep1.Location = New System.Drawing.Point(621, 268)
                PStep2.Location = New System.Drawing.Point(2, 12)
                PStep3.Location = New System.Drawing.Point(621, 268)
                PStep4.Location = New System.Drawing.Point(621, 268)
                PStep5.Location = New System.Drawing.Point(621, 268)
                PStep6.Location = New System.Drawing.Point(621, 268)
                PStep7.Location = New System.Drawing.Point(621, 268)
                Label4.Enabled = True
                ' As on step 1, Next is enabled only once a music path is present; OpenFD_FileOk
                ' enables it when a file is picked.
                If TBMusicFilePath.Text <> "" Then
                    BNext.Enabled = True
                Else
                    BNext.Enabled = False
                End If
                BBack.Enabled = True
                BCreate.Enabled = False

            Case 3 'Step3: Add SCL file path
                Me.Text = "ZendeLor Flames Wizard [v1.0] - SCL File"
                PStep1.Location = New System.Drawing.Point(621, 268)
                PStep2.Location = New System.Drawing.Point(621, 268)
                PStep3.Location = New System.Drawing.Point(2, 12)
                PStep4.Location = New System.Drawing.Point(621, 268)
                PStep5.Location = New System.Drawing.Point(621, 268)
                PStep6.Location = New System.Drawing.Point(621, 268)
                PStep7.Location = New System.Drawing.Point(621, 268)
                ' In Visual Basic, comparing a string with vbNullString using = is also true when
                ' the string is empty. So an unset or an empty saved path both fall back to the
                ' default.
                If fw.SCLFileP = vbNullString Then
                    TBSCLFilePath.Text = fw.SCLFilePDefault
                Else
                    TBSCLFilePath.Text = fw.SCLFileP
                End If
                BNext.Enabled = True
                BBack.Enabled = True
                BCreate.Enabled = False
            Case 4 'Step4: Use Full colors or LPG
                Me.Text = "ZendeLor Flames Wizard [v1.0] - Use All Colors or Use LPG"
                PStep1.Location = New System.Drawing.Point(621, 268)
                PStep2.Location = New System.Drawing.Point(621, 268)
                PStep3.Location = New System.Drawing.Point(621, 268)
                PStep4.Location = New System.Drawing.Point(2, 12)
                PStep5.Location = New System.Drawing.Point(621, 268)
                PStep6.Location = New System.Drawing.Point(621, 268)
                PStep7.Location = New System.Drawing.Point(621, 268)
                ' Restores the radio pair from the value stored by addChoreographyColors, so
                ' returning to this step shows the last choice.
                If fw.UseLPG Then
                    RBAllFColors.Checked = False
                    RBConvertLPG.Checked = True
                Else
                    RBAllFColors.Checked = True
                    RBConvertLPG.Checked = False
                End If
                BNext.Enabled = True
                BBack.Enabled = True
                BCreate.Enabled = False
            Case 5 'Step5: Create Report
                Me.Text = "ZendeLor Flames Wizard [v1.0] - Flames Report"
                PStep1.Location = New System.Drawing.Point(621, 268)
                PStep2.Location = New System.Drawing.Point(621, 268)
                PStep3.Location = New System.Drawing.Point(621, 268)
                PStep4.Location = New System.Drawing.Point(621, 268)
                PStep5.Location = New System.Drawing.Point(2, 12)
                PStep6.Location = New System.Drawing.Point(621, 268)
                PStep7.Location = New System.Drawing.Point(621, 268)
                ' The branches map the SecReport codes: 0 means no report, 1 a TXT report and any
                ' other value a DOC report. Setting Checked here also fires the CheckedChanged
                ' handlers below.
                TBMaxSeconds.Text = fw.MaxSecs
                If fw.SecReport = 0 Then
                    RBNoReport.Checked = True
                    RBReport.Checked = False
                    RBTXT.Enabled = False
                    RBDOC.Enabled = False
                    RBTXT.Checked = True
                    RBDOC.Checked = False
                    Label17.Enabled = False
                    TBMaxSeconds.Enabled = False
                ElseIf fw.SecReport = 1 Then
                    RBNoReport.Checked = False
                    RBReport.Checked = True
                    RBTXT.Enabled = True
                    RBDOC.Enabled = True
                    RBTXT.Checked = True
                    RBDOC.Checked = False
                    Label17.Enabled = True
                    TBMaxSeconds.Enabled = True
                Else
                    RBNoReport.Checked = False
                    RBReport.Checked = True
                    RBTXT.Enabled = True
                    RBDOC.Enabled = True
                    RBTXT.Checked = False
                    RBDOC.Checked = True
                    Label17.Enabled = True
                    TBMaxSeconds.Enabled = True
                End If
                BNext.Enabled = True
                BBack.Enabled = True
                BCreate.Enabled = False
            Case 6 'Step6: Add flame durations
                Me.Text = "ZendeLor Flames Wizard [v1.0] - Flame Minimum Duration Settings"
                PStep1.Location = New System.Drawing.Point(621, 268)
                PStep2.Location = New System.Drawing.Point(621, 268)
                PStep3.Location = New System.Drawing.Point(621, 268)
                PStep4.Location = New System.Drawing.Point(621, 268)
                PStep5.Location = New System.Drawing.Point(621, 268)
                PStep6.Location = New System.Drawing.Point(2, 12)
                PStep7.Location = New System.Drawing.Point(621, 268)

                ' Durations come from the controller rather than from fw. The first two array
                ' entries fill the two boxes.
                Dim flamesDur() As String = pFWControler.getFlamesDurations()
                TBFlameDur1.Text = flamesDur(0)
                TBFlameDur2.Text = flamesDur(1)
                BCreate.Enabled = False
                BNext.Enabled = True
                BBack.Enabled = True
            Case 7 'Step7: Show all selections
                Me.Text = "ZendeLor Flames Wizard [v1.0] - Summary"
                PStep1.Location = New System.Drawing.Point(621, 268)
                PStep2.Location = New System.Drawing.Point(621, 268)
                PStep3.Location = New System.Drawing.Point(621, 268)
                PStep4.Location = New System.Drawing.Point(621, 268)
                PStep5.Location = New System.Drawing.Point(621, 268)
                PStep6.Location = New System.Drawing.Point(621, 268)
                PStep7.Location = New System.Drawing.Point(2, 12)
                ' The summary is rebuilt from fw each time step 7 is shown, so it reflects choices
                ' saved when earlier steps were left.
                TBSummary.Text = fw.getSummary()
                BCreate.Enabled = True
                BNext.Enabled = False
                BBack.Enabled = True
        End Select
    End Sub

   
    Private Sub BOpenFOFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOpenFOFile.Click
        ' The dialog starts in the folder of the file already chosen, if any.
        If TBZendeLorFilePath.Text <> "" Then
            OpenFD.InitialDirectory = IO.Path.GetDirectoryName(TBZendeLorFilePath.Text)
        End If
        OpenFD.FileName = ""
        OpenFD.Title = "Open ZendeLor Coreography File"
        OpenFD.Filter = "Fire File (*.fir)|*.fir|SCR File (*.scr)|*.scr"
        OpenFD.ShowDialog()
    End Sub
    ''' <summary>
    ''' OpenFD serves steps 1 and 2, and ActualStep decides whether the picked file is the
    ''' choreography or the music file. On step 1 the controller's answer becomes FileType, which
    ''' drives the Lights skip.
    ''' </summary>
    Private Sub OpenFD_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFD.FileOk
        If ActualStep = 1 Then
            TBZendeLorFilePath.Text = OpenFD.FileName
            FileType = pFWControler.addFOFilePath(TBZendeLorFilePath.Text)
            showFileType()
            BNext.Enabled = True
        ElseIf ActualStep = 2 Then
            TBMusicFilePath.Text = OpenFD.FileName
            pFWControler.addMusicFilePath(TBMusicFilePath.Text)
            BNext.Enabled = True
        End If
    End Sub


    Private Sub showFileType()
        ' Contains is a case-sensitive substring test, so any FileType with "and" in it is printed
        ' as is. "Lights" becomes "This file contains Lights only."
        If FileType.Contains("and") Then
            LFileType.Text = "This file contains " + FileType + "."
        Else
            LFileType.Text = "This file contains " + FileType + " only."
        End If
        LFileType.Visible = True
    End Sub

    Private Sub BOpenMusicFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BOpenMusicFile.Click
        If TBMusicFilePath.Text <> "" Then
            OpenFD.InitialDirectory = IO.Path.GetDirectoryName(TBMusicFilePath.Text)
        End If
        OpenFD.FileName = ""
        OpenFD.Title = "Open Music File"
        OpenFD.Filter = "WAV File (*.wav)|*.wav |MP3 File (*.mp3)|*.mp3"
        OpenFD.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns False when the SCL file already exists and the user does not want it replaced.
    ''' </summary>
    Private Function checkExistsFile() As Boolean
        Dim ExistsFile As Boolean
        Dim answer As DialogResult
        ' The controller's Boolean answer for the path is taken as whether the SCL file already
        ' exists, and the user is asked only in that case.
        ExistsFile = pFWControler.addSCLFilePath(TBSCLFilePath.Text)
        If ExistsFile Then
            answer = MessageBox.Show("File " & TBSCLFilePath.Text & " already exists." & vbCrLf & " Do you want to replace it?", "Save SCL File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            ' No keeps the wizard on this step.
            If answer = DialogResult.No Then
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub BSaveSCLFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BSaveSCLFile.Click
        If TBSCLFilePath.Text <> "" Then
            SaveFD.InitialDirectory = IO.Path.GetDirectoryName(TBSCLFilePath.Text)
        End If
        ' Pre-fills the save dialog with the file name the controller suggests.
        SaveFD.FileName = pFWControler.getFileName
        SaveFD.Title = "Save SCL File"
        SaveFD.Filter = "SCL File (*.slc)|*.scl"
        SaveFD.ShowDialog()

    End Sub
    ''' <summary>
    ''' The controller's answer is not used here. The replace prompt comes from checkExistsFile when
    ''' step 3 is left.
    ''' </summary>
    Private Sub SaveFD_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFD.FileOk
        TBSCLFilePath.Text = SaveFD.FileName
        pFWControler.addSCLFilePath(TBSCLFilePath.Text)
        BNext.Enabled = True
    End Sub


    Private Sub addChoreographyColors()
        ' All colours maps to False and LPG to True. This runs when step 4 is left in either
        ' direction.
        If RBAllFColors.Checked Then
            pFWControler.addUseColorsOrLPG(False)
        Else
            pFWControler.addUseColorsOrLPG(True)
        End If
    End Sub

    ''' <summary>
    ''' A True result from CreateReportSeconds leads to a replace prompt for the report file of the
    ''' chosen format. Returns False, to stay on the step, when the seconds are not a number or the
    ''' user does not want the report file replaced.
    ''' </summary>
    Private Function checkCreateReportSeconds() As Boolean
        Dim yesno As DialogResult
        ' Nothing means the seconds were rejected, True is treated as an existing report file, and
        ' False needs no prompt.
        Dim exists As Boolean? = CreateReportSeconds()
        If exists Is Nothing Then Return False
        If exists Then
            Dim pFlamesWizard As FlamesWizard
            pFlamesWizard = pFWControler.getFlamesWizard()
            yesno = DialogResult.None
            ' SecReport is read back from the controller's wizard object after CreateFSReportFile,
            ' to choose which report path the prompt names.
            If pFlamesWizard.SecReport = 1 Then 'SCL & TXT
                yesno = MessageBox.Show("File " & pFlamesWizard.TXTFPath & " already exists." & vbCrLf & " Do you want to replace it?", "Save SCL File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            ElseIf pFlamesWizard.SecReport = 2 Then 'SCL & DOC
                yesno = MessageBox.Show("File " & pFlamesWizard.DOCFPath & " already exists." & vbCrLf & " Do you want to replace it?", "Save SCL File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            End If
            ' yesno stays None when there is no report, so only an explicit No matches.
            If yesno = DialogResult.No Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs whenever the checked state changes, in either direction, and enables the format choices
    ''' and the seconds box.
    ''' </summary>
    Private Sub RBReport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBReport.CheckedChanged
        RBTXT.Enabled = True
        RBDOC.Enabled = True
        Label17.Enabled = True
        TBMaxSeconds.Enabled = True
    End Sub

    Private Sub RBNoReport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBNoReport.CheckedChanged
        RBTXT.Enabled = False
        RBDOC.Enabled = False
        Label17.Enabled = False
        TBMaxSeconds.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns Nothing when the seconds box is not an integer, because Exit Function leaves the
    ''' default result.
    ''' </summary>
    Private Function CreateReportSeconds() As Boolean?
        ' The default of 60 is passed along when no report is wanted, because the box is not read
        ' in that case.
        Dim secs As Integer = 60
        Dim flag As Boolean = False
        If RBNoReport.Checked Then
            ' The controller's return value is not used here and flag is set to True.
            ' checkCreateReportSeconds prompts only when SecReport is 1 or 2.
            pFWControler.CreateFSReportFile(0, secs)
            flag = True
        Else
            Try
                ' CInt accepts any text convertible to a number and rounds it, so "90.6" gives 91.
                ' Text such as "abc" throws, and the function ends with Nothing.
                secs = CInt(TBMaxSeconds.Text)
            Catch ex As Exception
                MessageBox.Show("Maximum Seconds must be a number.", "Maximum Seconds", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End Try
            ' Report code 1 is TXT and 2 is DOC, the same codes showActualStep reads from
            ' SecReport.
            If RBTXT.Checked Then
                flag = pFWControler.CreateFSReportFile(1, secs)
            Else
                flag = pFWControler.CreateFSReportFile(2, secs)
            End If
        End If
        Return flag
    End Function

    ''' <summary>
    ''' Returns 0 when either box is empty, -1 when either is not a number, 1 when both are equal
    ''' and 2 otherwise. Only the 2 case stores the values: 1 and 2 return 2 and are saved, while 3
    ''' and 3 return 1.
    ''' </summary>
    Private Function checkFlamesDurations() As Integer

        Dim flamesDur1 As Double
        Dim flamesDur2 As Double
        Dim out As Integer = 0 '0 - Empty Values, 1 - Same values, 2 - Fine, -1 Value is not a number
        ' Or evaluates both tests, and a single blank box is enough to return 0 before any
        ' conversion.
        If (TBFlameDur1.Text = "" Or TBFlameDur2.Text = "") Then
        
            out = 0 'Empty strings
        Else
            Try
                ' CDbl follows the current culture, so which decimal separator is accepted depends
                ' on the system settings.
                flamesDur1 = CDbl(TBFlameDur1.Text)
            Catch ex As Exception
                Return -1
            End Try
            Try
                flamesDur2 = CDbl(TBFlameDur2.Text)
            Catch ex As Exception
                Return -1
            End Try

            If flamesDur1 <> flamesDur2 Then
                out = 2
                ' Only a passing pair reaches the controller. On any other result nothing is
                ' stored, and BNext_Click or BBack_Click keeps the user on step 6.
                pFWControler.addFlamesDurations(flamesDur1, flamesDur2)
            Else
                out = 1 'Same Values
            End If
        End If
        Return out
    End Function

End Class
