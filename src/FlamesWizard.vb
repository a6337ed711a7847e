''' <summary>
''' The choices of the wizard, kept by FWControler and read back by the forms.
''' </summary>
Public Class FlamesWizard
    Public FOFilePath As String
    ''' <summary>
    ''' "Flames", "Lights" or "Flames and Lights", as found in the choreography file.
    ''' </summary>
    Public FileType As String
    Public MusicFileP As String
    Public SCLFileP As String
    Public SCLFilePDefault As String
    Public UseLPG As Boolean = False
    ''' <summary>
    ''' 0 = no report, 1 = TXT, 2 = Word.
    ''' </summary>
    Public SecReport As Integer = 0
    Public MaxSecs As Integer = 60
    Public TXTFPath As String
    Public DOCFPath As String
    ''' <summary>
    ''' The two flame durations as typed in step 6, empty until they are kept.
    ''' </summary>
    Public FlameDuration1 As String = ""
    Public FlameDuration2 As String = ""

    ''' <summary>
    ''' The text of the summary step, one choice a line. A lights file skips the colour, report and
    ''' duration steps, so those lines are left out.
    ''' </summary>
    Public Function getSummary() As String
        Dim summary As String = "ZendeLor Choreography File:" & vbCrLf & FOFilePath & vbCrLf & _
                                "This file contains: " & FileType & vbCrLf & vbCrLf & _
                                "Music File:" & vbCrLf & MusicFileP & vbCrLf & vbCrLf & _
                                "SCL File:" & vbCrLf & SCLFileP & vbCrLf
        If FileType = "Lights" Then Return summary

        summary = summary & vbCrLf & "Flame Colours: "
        If UseLPG Then
            summary = summary & "Converted to LPG" & vbCrLf
        Else
            summary = summary & "All Colours" & vbCrLf
        End If

        summary = summary & vbCrLf & "Flames Report: "
        If SecReport = 1 Then
            summary = summary & "TXT File" & vbCrLf & TXTFPath & vbCrLf & "Maximum Seconds: " & MaxSecs & vbCrLf
        ElseIf SecReport = 2 Then
            summary = summary & "Word File" & vbCrLf & DOCFPath & vbCrLf & "Maximum Seconds: " & MaxSecs & vbCrLf
        Else
            summary = summary & "None" & vbCrLf
        End If

        summary = summary & vbCrLf & "Flame Durations: " & FlameDuration1 & " / " & FlameDuration2
        Return summary
    End Function
End Class
