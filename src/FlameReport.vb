' Turns a choreography database into a plain-text show report of numbered cues, and detects
' whether a file holds flame codes, light codes or both. Each report writer reads the FireData or
' ScriptData table through getAllData, then runs a fixed pipeline over a rows-by-5 string array:
' optional LPG conversion, addLastRow, duration filling, then merging of same-time rows. The merge
' step turns each group into one cue line. The order matters because duration filling depends on
' the sentinel row from addLastRow, and merging compares the durations filled in the step before.
' The two code-table fields are shared by all methods for code checks, channel lines and
' conversions.
Imports System.Data.OleDb

Public Class FlameReport

    ''' <summary>
    ''' Flame code table. Besides flame-code checks, it supplies the header channel line for every
    ''' report type and the yellow-code conversion used by ConvertToLPG.
    ''' </summary>
    Dim pFlameCodes As FlameCodes
    Dim pLightCodes As LightCodes

    Sub New()
        pFlameCodes = New FlameCodes()
        pLightCodes = New LightCodes()
    End Sub

    Sub RemoveDataMDB()
        pFlameCodes.RemoveMDB()
    End Sub

#Region "Check Data"

    ''' <summary>
    ''' Returns "Flames", "Lights", "Flames and Lights", or "" when neither check finds a matching
    ''' row. The flame result is always written before the light result, so the only two-part string
    ''' possible is "FlamesLights", which is renamed here.
    ''' </summary>
    Public Function checkFileType(ByVal MDBPath As String, ByVal fileExt As String) As String
        Dim fileType As String = ""
        ' One connection object is shared by both checks. Each check opens and closes it in turn,
        ' so it must be closed again before the second call.
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBPath)
        fileType = fileType & checkFileTypeFlames(cn, fileExt)
        fileType = fileType & checkFileTypeLights(cn, fileExt)
        If fileType = "FlamesLights" Then fileType = "Flames and Lights" : Return fileType


        Return fileType
    End Function

    ''' <summary>
    ''' Reports "Flames" when the first row whose VendorNumber starts with FLAMES has a non-empty
    ''' Description. Otherwise it returns "". The extension picks the table: .fir reads FireData and
    ''' .scr reads ScriptData.
    ''' </summary>
    Public Function checkFileTypeFlames(ByVal cn As OleDbConnection, ByVal fileExt As String) As String
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader = Nothing
        Dim fileType As String = ""
        cn.Open()
        If fileExt = ".fir" Then
            cmd = New OleDbCommand("select Description from FireData where VendorNumber LIKE 'FLAMES%'", cn)
        ElseIf fileExt = ".scr" Then
            cmd = New OleDbCommand("select Description from ScriptData where VendorNumber LIKE 'FLAMES%'", cn)
        End If

        reader = cmd.ExecuteReader()
        ' The result of Read is not tested. With no matching row, or a null Description, GetString
        ' throws, the empty Catch swallows it, and fileType stays "".
        reader.Read()
        Try
            fileType = reader.GetString(0)
        Catch e As Exception
        End Try
        reader.Close()
        cn.Close()
        If fileType <> "" Then fileType = "Flames"
        Return fileType
    End Function

    ''' <summary>
    ''' Same as checkFileTypeFlames but matches VendorNumber values starting with LT and reports
    ''' "Lights". Only the first matching row is looked at.
    ''' </summary>
    Public Function checkFileTypeLights(ByVal cn As OleDbConnection, ByVal fileExt As String) As String
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader = Nothing
        Dim fileType As String = ""
        cn.Open()
        If fileExt = ".fir" Then
            cmd = New OleDbCommand("select Description from FireData where VendorNumber LIKE 'LT%'", cn)
        ElseIf fileExt = ".scr" Then
            cmd = New OleDbCommand("select Description from ScriptData where VendorNumber LIKE 'LT%'", cn)
        End If

        reader = cmd.ExecuteReader()
        reader.Read()
        Try
            fileType = reader.GetString(0)
        Catch e As Exception
        End Try
        reader.Close()
        cn.Close()
        If fileType <> "" Then fileType = "Lights"
        Return fileType
    End Function

#End Region

#Region "Create File Report"

    ''' <summary>
    ''' Builds a lights-only report: a fixed header cue, then one cue per merged time group, then a
    ''' closing cue from the sentinel row. Any failure replaces the whole report with a single line
    ''' starting "ERROR!". Unlike the other two writers, the header always uses MAXSECS:60, and no
    ''' LPG conversion is done.
    ''' </summary>
    Public Function WriteReportLights(ByVal MDBFilePath As String, ByVal FileName As String, ByVal fileExt As String, ByVal MusicFilePath As String) As String

        ' The header block is cue MEM:1. It holds the show name, today's date from getDateString
        ' and the music file path given as VAR.
        Dim Report As String = "'**********************************************************************" & vbNewLine
        Report = Report & "SHOW:" & FileName & vbNewLine
        Report = Report & "DATE:" & getDateString() & vbNewLine
        Report = Report & "'**********************************************************************" & vbNewLine
        Report = Report & "MEM:1" & vbNewLine
        Report = Report & "TYPE:Lights" & vbNewLine
        Report = Report & "FUNCTION:1" & vbNewLine
        Report = Report & "TIMES:10,0," & vbNewLine
        Report = Report & "NAME:" & FileName & vbNewLine
        Report = Report & "VAR:" & MusicFilePath & vbNewLine
        Report = Report & "MAXSECS:60" & vbNewLine
        Report = Report & "AUTOGO:1" & vbNewLine
        Report = Report & "PLR1:1" & vbNewLine
        Report = Report & "VOL1:255" & vbNewLine
        Report = Report & "PAN1:127" & vbNewLine
        ' The header's channel line always comes from the flame code table, looked up with this
        ' fixed code, even in a lights-only report.
        Report = Report & pFlameCodes.getChannelsFromCode("1RD_ACEGIKM") & vbNewLine
        Report = Report & "'**********************************************************************" & vbNewLine

        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBFilePath)
        Dim data(,) As String = getAllData(cn, fileExt)
        If data Is Nothing Then
            Report = "ERROR! ZendeLor Coreography File not correct"
            Return Report
        End If
        ' getAllData marks a Comment value that is not a number by putting "ERROR" in the first
        ' cell of the array it returns.
        If data(0, 0) = "ERROR" Then
            Report = "ERROR! Comment Column, within ZendeLor Coreography File, must have numbers"
            Return Report
        End If
        ' Cue numbers start at 2 because the header block above is MEM:1.
        Dim count As Integer = 2
        ' The sentinel row must exist before durations are filled: the filler tests the row after
        ' the current one for "Last" and needs a later row with a different time.
        data = addLastRow(data)

        data = addLightsLightningTime(data)

        ' Merging compares the durations filled in the step above, and it replaces column 3 with
        ' the joined codes and column 4 with the channel line.
        data = checkRepetedTimesLights(data)

        If data Is Nothing Then
            Report = "ERROR! The Light Codes are not correct."
            Return Report
        End If
        If data(0, 0).Contains("ERROR!") Then Return data(0, 0)

        ' The merged array keeps the input's row count, so slots left over after merging are
        ' Nothing and are skipped. For example, five rows where two share a time and a duration
        ' give four cues, numbered MEM:2 to MEM:5.
        For i As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            If Not (data(i, 0) Is Nothing) Then
                Report = Report & "MEM:" & count.ToString & vbNewLine
                Report = Report & "TYPE:Light" & vbNewLine
                Report = Report & "FUNCTION:1" & vbNewLine

                ' Each TIMES line holds the start in milliseconds, the trimmed launch-time text
                ' and the duration in seconds. The sentinel row writes "0" for both of the last
                ' two.
                Report = Report & "TIMES:" & data(i, 0) & "," & data(i, 1).Trim & "," & data(i, 2) & "," & vbNewLine
                ' The sentinel row has an empty column 3, so its name is taken from the "Last"
                ' marker in column 4 instead.
                If data(i, 4) = "Last" Then
                    Report = Report & "NAME:" & data(i, 4) & vbNewLine
                Else
                    Report = Report & "NAME:" & data(i, 3) & vbNewLine
                End If
                Report = Report & "AUTOGO:1" & vbNewLine
                ' Column 4 of a merged row holds the full channel line, written as it is. The
                ' sentinel row gets an empty CHAN: line instead.
                If data(i, 4) <> "Last" Then
                    Report = Report & data(i, 4) & vbNewLine
                Else
                    Report = Report & "CHAN:" & vbNewLine
                End If
                Report = Report & "'**********************************************************************" & vbNewLine

                count = count + 1
            End If
        Next

        Return Report

    End Function

    ''' <summary>
    ''' Builds a mixed flames and lights report. It follows the same steps as WriteReportLights,
    ''' with three differences: MaxSecs is set by the caller, flame codes can be converted to yellow
    ''' codes first when LPG is set, and each cue's TYPE comes from the first code of its group.
    ''' </summary>
    Public Function WriteReportFL(ByVal MDBFilePath As String, ByVal FileName As String, ByVal fileExt As String, ByVal MusicFilePath As String, ByVal LPG As Boolean, ByVal MaxSecs As Integer, ByVal FlameDuration1 As Double, ByVal FlameDuration2 As Double) As String

        Dim Report As String = "'**********************************************************************" & vbNewLine
        Report = Report & "SHOW:" & FileName & vbNewLine
        Report = Report & "DATE:" & getDateString() & vbNewLine
        Report = Report & "'**********************************************************************" & vbNewLine
        Report = Report & "MEM:1" & vbNewLine
        Report = Report & "TYPE:Flames and Lights" & vbNewLine
        Report = Report & "FUNCTION:1" & vbNewLine
        Report = Report & "TIMES:10,0," & vbNewLine
        Report = Report & "NAME:" & FileName & vbNewLine
        Report = Report & "VAR:" & MusicFilePath & vbNewLine
        Report = Report & "MAXSECS:" & MaxSecs.ToString & vbNewLine
        Report = Report & "AUTOGO:1" & vbNewLine
        Report = Report & "PLR1:1" & vbNewLine
        Report = Report & "VOL1:255" & vbNewLine
        Report = Report & "PAN1:127" & vbNewLine
        Report = Report & pFlameCodes.getChannelsFromCode("1RD_ACEGIKM") & vbNewLine
        Report = Report & "'**********************************************************************" & vbNewLine

        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBFilePath)
        Dim data(,) As String = getAllData(cn, fileExt)
        If data Is Nothing Then
            Report = "ERROR! ZendeLor Coreography File not correct"
            Return Report
        End If
        If data(0, 0) = "ERROR" Then
            Report = "ERROR! Comment Column, within ZendeLor Coreography File, must have numbers"
            Return Report
        End If
        ' Conversion runs on the raw rows before the sentinel is added, so every row it visits is
        ' a real code. A code the table cannot convert makes the whole report fail.
        If LPG = True Then
            data = ConvertToLPG(data)
            If data Is Nothing Then
                Report = "ERROR! The Flame Codes are not correct."
                Return Report
            End If
        End If
        Dim count As Integer = 2
        data = addLastRow(data)
        ' Flame timing rules apply to every row here, light codes included. FlameDuration1 is
        ' subtracted from each computed gap, and FlameDuration2 is the lower limit.
        data = addFlamesFiringTime(data, FlameDuration1, FlameDuration2)

        ' checkRepetedTimes returns Nothing for any code that is neither a flame nor a light code,
        ' and for any code with no channel line. Both cases lead to the Flame Codes error.
        data = checkRepetedTimes(data)
        If data Is Nothing Then
            Report = "ERROR! The Flame Codes are not correct."
            Return Report
        End If
        If data(0, 0).Contains("ERROR!") Then Return data(0, 0)

        For i As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            If Not (data(i, 0) Is Nothing) Then
                Report = Report & "MEM:" & count.ToString & vbNewLine
                If data(i, 4) = "Last" Then
                    Report = Report & "TYPE:Flames and Lights" & vbNewLine
                Else
                    ' A merged cue takes the type of its first code. Light is checked first, and a
                    ' code that matches neither type leaves the TYPE value empty.
                    Report = Report & "TYPE:" & Me.checkTypeCue(getcode(data(i, 3))) & vbNewLine
                End If

                Report = Report & "FUNCTION:1" & vbNewLine

                Report = Report & "TIMES:" & data(i, 0) & "," & data(i, 1).Trim & "," & data(i, 2) & "," & vbNewLine
                If data(i, 4) = "Last" Then
                    Report = Report & "NAME:" & data(i, 4) & vbNewLine
                Else
                    Report = Report & "NAME:" & data(i, 3) & vbNewLine
                End If
                Report = Report & "AUTOGO:1" & vbNewLine
                If data(i, 4) <> "Last" Then
                    Report = Report & data(i, 4) & vbNewLine
                Else
                    Report = Report & "CHAN:" & vbNewLine
                End If
                Report = Report & "'**********************************************************************" & vbNewLine


                count = count + 1
            End If
        Next
        Return Report

    End Function

    ''' <summary>
    ''' Light codes win over flame codes when a code matches both tables. The type stays Nothing
    ''' when the code matches neither.
    ''' </summary>
    Private Function checkTypeCue(ByVal code As String) As String

        Dim type As String = Nothing
        If pLightCodes.isLightCode(code) Then type = "Light" : Return type
        If pFlameCodes.isFlameCode(code) Then type = "Flame" : Return type

        Return type
    End Function

    ''' <summary>
    ''' Builds a flames-only report through the same pipeline as WriteReportFL. The only difference
    ''' is that every data cue is written with the fixed type Flame, whatever codes it holds.
    ''' </summary>
    Public Function WriteReportFlames(ByVal MDBFilePath As String, ByVal FileName As String, ByVal fileExt As String, ByVal MusicFilePath As String, ByVal LPG As Boolean, ByVal MaxSecs As Integer, ByVal FlameDuration1 As Double, ByVal FlameDuration2 As Double) As String

        Dim Report As String = "'**********************************************************************" & vbNewLine
        Report = Report & "SHOW:" & FileName & vbNewLine
        Report = Report & "DATE:" & getDateString() & vbNewLine
        Report = Report & "'**********************************************************************" & vbNewLine
        Report = Report & "MEM:1" & vbNewLine
        Report = Report & "TYPE:Flames" & vbNewLine
        Report = Report & "FUNCTION:1" & vbNewLine
        Report = Report & "TIMES:10,0," & vbNewLine
        Report = Report & "NAME:" & FileName & vbNewLine
        Report = Report & "VAR:" & MusicFilePath & vbNewLine
        Report = Report & "MAXSECS:" & MaxSecs.ToString & vbNewLine
        Report = Report & "AUTOGO:1" & vbNewLine
        Report = Report & "PLR1:1" & vbNewLine
        Report = Report & "VOL1:255" & vbNewLine
        Report = Report & "PAN1:127" & vbNewLine
        Report = Report & pFlameCodes.getChannelsFromCode("1RD_ACEGIKM") & vbNewLine
        Report = Report & "'**********************************************************************" & vbNewLine

        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBFilePath)
        Dim data(,) As String = getAllData(cn, fileExt)
        If data Is Nothing Then
            Report = "ERROR! ZendeLor Coreography File not correct"
            Return Report
        End If
        If data(0, 0) = "ERROR" Then
            Report = "ERROR! Comment Column, within ZendeLor Coreography File, must have numbers"
            Return Report
        End If
        If LPG = True Then
            data = ConvertToLPG(data)
            If data Is Nothing Then
                Report = "ERROR! The Flame Codes are not correct."
                Return Report
            End If
        End If
        Dim count As Integer = 2
        data = addLastRow(data)
        data = addFlamesFiringTime(data, FlameDuration1, FlameDuration2)

        data = checkRepetedTimes(data)
        If data Is Nothing Then
            Report = "ERROR! The Flame Codes are not correct."
            Return Report
        End If
        If data(0, 0).Contains("ERROR!") Then Return data(0, 0)

        For i As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            If Not (data(i, 0) Is Nothing) Then
                Report = Report & "MEM:" & count.ToString & vbNewLine
                ' The merge step still accepts light codes, so a light row in this report is
                ' written as TYPE:Flame.
                Report = Report & "TYPE:Flame" & vbNewLine
                Report = Report & "FUNCTION:1" & vbNewLine

                Report = Report & "TIMES:" & data(i, 0) & "," & data(i, 1).Trim & "," & data(i, 2) & "," & vbNewLine
                If data(i, 4) = "Last" Then
                    Report = Report & "NAME:" & data(i, 4) & vbNewLine
                Else
                    Report = Report & "NAME:" & data(i, 3) & vbNewLine
                End If
                Report = Report & "AUTOGO:1" & vbNewLine
                If data(i, 4) <> "Last" Then
                    Report = Report & data(i, 4) & vbNewLine
                Else
                    Report = Report & "CHAN:" & vbNewLine
                End If
                Report = Report & "'**********************************************************************" & vbNewLine


                count = count + 1
            End If
        Next
        Return Report

    End Function

    ''' <summary>
    ''' Fills every empty duration with the gap to the next row that has a different time, in
    ''' seconds. For example, a row at 5000 ms followed by one at 7500 ms gets 2.5. A row directly
    ''' before the sentinel gets 1 second instead.
    ''' </summary>
    Private Function addLightsLightningTime(ByVal data As String(,)) As String(,)
        Dim cur As Integer
        Dim total As Double
        Dim nxt As Integer
        Dim nxtPos As Integer
        For i As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            ' Durations from the Comment column were already set by getAllData, and the sentinel
            ' row holds "0", so only rows whose Comment was empty or zero reach this branch.
            If data(i, 2) = "" Then
                ' The sentinel is the row after the last real row. Rows sharing the final time are
                ' given 1 second because the loop ends here.
                If data(i + 1, 4) = "Last" Then
                    total = 1
                    data(i, 2) = total.ToString
                    Exit For
                End If
                nxtPos = searchNextTimeRow(data, i)
                cur = CInt(data(i, 0))
                nxt = CInt(data(nxtPos, 0))
                total = nxt - cur
                ' Converts milliseconds to seconds. Double.ToString uses the current culture's
                ' decimal separator.
                total = total / 1000
                data(i, 2) = total.ToString
            End If

        Next
        Return data
    End Function

    ''' <summary>
    ''' Like addLightsLightningTime, but each gap is shortened by FlameDuration1 and never drops
    ''' below FlameDuration2. For example, with FlameDuration1 0.5 and FlameDuration2 0.3, a gap
    ''' from 5000 to 7500 ms gives 2.0. A gap from 5000 to 5200 ms gives -0.3, which is raised to
    ''' 0.3.
    ''' </summary>
    Private Function addFlamesFiringTime(ByVal data As String(,), ByVal FlameDuration1 As Double, ByVal FlameDuration2 As Double) As String(,)
        Dim cur As Integer
        Dim total As Double
        Dim nxt As Integer
        Dim nxtPos As Integer
        For i As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            If data(i, 2) = "" Then
                ' The row just before the sentinel always gets 1 second, and the two flame limits
                ' are not applied to it.
                If data(i + 1, 4) = "Last" Then
                    total = 1
                    data(i, 2) = total.ToString

                    Exit For
                End If
                nxtPos = searchNextTimeRow(data, i)
                cur = CInt(data(i, 0))
                nxt = CInt(data(nxtPos, 0))
                total = nxt - cur
                total = total / 1000
                total = total - FlameDuration1
                If total < FlameDuration2 Then
                    total = FlameDuration2
                End If
                data(i, 2) = total.ToString
            End If


        Next
        Return data
    End Function

    ''' <summary>
    ''' Returns the index of the first later row whose time string differs from the row at pos, so
    ''' all rows sharing a start time measure their gap to the same later row. It returns 0 if no
    ''' later row differs. With rows in ascending time order, the sentinel from addLastRow, whose
    ''' time is 1000 ms past the last row, is always such a row.
    ''' </summary>
    Private Function searchNextTimeRow(ByVal data(,) As String, ByVal pos As Integer) As Integer
        Dim retvalue As Integer
        For i As Integer = pos + 1 To CInt(data.Length / 5 - 1) Step 1
            If data(pos, 0) <> data(i, 0) Then
                retvalue = i
                Exit For
            End If
        Next
        Return retvalue
    End Function

    ''' <summary>
    ''' Merges light rows that share a start time and have the same duration text into one row.
    ''' Column 3 becomes the codes joined with commas, and column 4 becomes one channel line. Any
    ''' code with no channel line makes the whole result Nothing.
    ''' </summary>
    Private Function checkRepetedTimesLights(ByVal data As String(,)) As String(,)
        ' The result has as many rows as the input. Merging leaves Nothing rows at the end, which
        ' the report loop skips.
        Dim retValue(CInt(data.Length / 5 - 1), 4) As String
        Dim dataRow As Integer = 0
        Dim curTime As String
        Dim oldfiring As String
        Dim newfiring As String

        For i As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            ' Rows already folded into an earlier group were blanked, so an empty time skips them
            ' here.
            If (data(i, 0) <> "") And (data(i, 4) <> "Last") Then
                curTime = data(i, 0)
                oldfiring = data(i, 2)
                retValue(dataRow, 0) = data(i, 0)
                retValue(dataRow, 1) = data(i, 1)
                retValue(dataRow, 2) = data(i, 2)
                ' From here on, column 3 holds the code list, not the location, which the report
                ' writes as NAME.
                retValue(dataRow, 3) = data(i, 4)


                'first we check the firing
                newfiring = pLightCodes.getChannelsFromCode(data(i, 4))
                If newfiring = "" Then
                    Return Nothing
                End If
                retValue(dataRow, 4) = newfiring

                ' Every later row is scanned, not only the ones next to this row, but the order
                ' comes from getAllData's sorted query. The channel lookup runs before the
                ' duration test, so an unknown code fails the report even when its row would not
                ' be merged.
                For j As Integer = i + 1 To CInt(data.Length / 5 - 1) Step 1
                    If data(j, 0) = curTime Then
                        newfiring = pLightCodes.getChannelsFromCode(data(j, 4))
                        If newfiring = "" Then Return Nothing
                        ' Durations are compared as text. A same-time row with a different
                        ' duration stays in the input, becomes its own group later and produces a
                        ' second cue at the same time.
                        If data(j, 2) = oldfiring Then
                            ' Only the text after the first five characters of the later code's
                            ' channel line is appended, so the group keeps a single leading
                            ' prefix.
                            retValue(dataRow, 4) = retValue(dataRow, 4) & newfiring.ToCharArray(5, newfiring.Length - 5)
                            retValue(dataRow, 3) = retValue(dataRow, 3) & "," & data(j, 4)
                            data(j, 0) = "" : data(j, 1) = "" : data(j, 2) = "" : data(j, 3) = "" : data(j, 4) = ""
                        End If
                    End If
                Next
                dataRow = dataRow + 1
                ' The processed row is blanked so the scan does not start a new group from it, and
                ' so the "Last" test below does not copy it.
                data(i, 0) = "" : data(i, 1) = "" : data(i, 2) = "" : data(i, 3) = "" : data(i, 4) = ""
            End If

            ' The sentinel row is copied unchanged into the next free slot. Because it is the
            ' final input row, it lands right after the last merged group.
            If data(i, 4) = "Last" Then
                retValue(dataRow, 0) = data(i, 0)
                retValue(dataRow, 1) = data(i, 1)
                retValue(dataRow, 2) = data(i, 2)
                retValue(dataRow, 3) = data(i, 3)
                retValue(dataRow, 4) = data(i, 4)
            End If

        Next

        Return retValue
    End Function

    ''' <summary>
    ''' Merges same-time rows for mixed reports. The first row of each group must be a flame or a
    ''' light code, or the result is Nothing. Later rows at the same time are checked against both
    ''' tables, and each one's channels come from its own table. A row is folded in only when its
    ''' duration text matches the group's first row. A code found in neither table, or one with no
    ''' channel line, makes the whole result Nothing.
    ''' </summary>
    Private Function checkRepetedTimes(ByVal data As String(,)) As String(,)
        Dim retValue(CInt(data.Length / 5 - 1), 4) As String
        Dim dataRow As Integer = 0
        Dim curTime As String
        Dim oldfiringflame As String
        Dim oldfiringlight As String
        Dim newfiring As String


        For i As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            If (data(i, 0) <> "") And (data(i, 4) <> "Last") Then
                curTime = data(i, 0)
                retValue(dataRow, 0) = data(i, 0)
                retValue(dataRow, 1) = data(i, 1)
                retValue(dataRow, 2) = data(i, 2)
                retValue(dataRow, 3) = data(i, 4)
                ' Later same-time rows, flame or light, are folded only if their duration equals
                ' the duration of this group's first row, so both durations are set from it.
                If pFlameCodes.isFlameCode(retValue(dataRow, 3)) Then
                    oldfiringflame = data(i, 2) : oldfiringlight = oldfiringflame
                    newfiring = pFlameCodes.getChannelsFromCode(data(i, 4))
                    If newfiring = "" Then
                        Return Nothing
                    End If
                    retValue(dataRow, 4) = newfiring
                Else
                    If pLightCodes.isLightCode(retValue(dataRow, 3)) Then
                        oldfiringlight = data(i, 2) : oldfiringflame = oldfiringlight
                        newfiring = pLightCodes.getChannelsFromCode(data(i, 4))
                        If newfiring = "" Then
                            Return Nothing
                        End If
                        retValue(dataRow, 4) = newfiring
                    Else
                        Return Nothing
                    End If
                End If


                ' Same-time rows are folded whether they are flames or lights. The outer branch on
                ' the group's first code only requires that code to be known, and both branches
                ' handle later rows the same way.
                For j As Integer = i + 1 To CInt(data.Length / 5 - 1) Step 1
                    If data(j, 0) = curTime Then
                        ' getcode takes the first code of the list built so far, so the group's
                        ' type stays fixed as more codes are appended.
                        If pFlameCodes.isFlameCode(getcode(retValue(dataRow, 3))) Then
                            If pFlameCodes.isFlameCode(data(j, 4)) Then
                                newfiring = pFlameCodes.getChannelsFromCode(data(j, 4))
                                If newfiring = "" Then Return Nothing
                                If data(j, 2) = oldfiringflame Then
                                    retValue(dataRow, 4) = retValue(dataRow, 4) & newfiring.ToCharArray(5, newfiring.Length - 5)
                                    retValue(dataRow, 3) = retValue(dataRow, 3) & "," & data(j, 4)
                                    data(j, 0) = "" : data(j, 1) = "" : data(j, 2) = "" : data(j, 3) = "" : data(j, 4) = ""
                                End If
                            ElseIf pLightCodes.isLightCode(data(j, 4)) Then
                                newfiring = pLightCodes.getChannelsFromCode(data(j, 4))
                                If newfiring = "" Then Return Nothing
                                If data(j, 2) = oldfiringlight Then
                                    retValue(dataRow, 4) = retValue(dataRow, 4) & newfiring.ToCharArray(5, newfiring.Length - 5)
                                    retValue(dataRow, 3) = retValue(dataRow, 3) & "," & data(j, 4)
                                    data(j, 0) = "" : data(j, 1) = "" : data(j, 2) = "" : data(j, 3) = "" : data(j, 4) = ""
                                End If
                            Else
                                Return Nothing
                            End If
                        ElseIf pLightCodes.isLightCode(getcode(retValue(dataRow, 3))) Then
                            If pFlameCodes.isFlameCode(data(j, 4)) Then
                                newfiring = pFlameCodes.getChannelsFromCode(data(j, 4))
                                If newfiring = "" Then Return Nothing
                                If data(j, 2) = oldfiringflame Then
                                    retValue(dataRow, 4) = retValue(dataRow, 4) & newfiring.ToCharArray(5, newfiring.Length - 5)
                                    retValue(dataRow, 3) = retValue(dataRow, 3) & "," & data(j, 4)
                                    data(j, 0) = "" : data(j, 1) = "" : data(j, 2) = "" : data(j, 3) = "" : data(j, 4) = ""
                                End If
                            ElseIf pLightCodes.isLightCode(data(j, 4)) Then
                                newfiring = pLightCodes.getChannelsFromCode(data(j, 4))
                                If newfiring = "" Then Return Nothing
                                If data(j, 2) = oldfiringlight Then
                                    retValue(dataRow, 4) = retValue(dataRow, 4) & newfiring.ToCharArray(5, newfiring.Length - 5)
                                    retValue(dataRow, 3) = retValue(dataRow, 3) & "," & data(j, 4)
                                    data(j, 0) = "" : data(j, 1) = "" : data(j, 2) = "" : data(j, 3) = "" : data(j, 4) = ""
                                End If
                            Else
                                Return Nothing
                            End If
                        Else
                            Return Nothing
                        End If

                    End If
                Next
                dataRow = dataRow + 1
                data(i, 0) = "" : data(i, 1) = "" : data(i, 2) = "" : data(i, 3) = "" : data(i, 4) = ""
            End If

            If data(i, 4) = "Last" Then
                retValue(dataRow, 0) = data(i, 0)
                retValue(dataRow, 1) = data(i, 1)
                retValue(dataRow, 2) = data(i, 2)
                retValue(dataRow, 3) = data(i, 3)
                retValue(dataRow, 4) = data(i, 4)
            End If

        Next

        Return retValue
    End Function

    ''' <summary>
    ''' Returns the text before the first comma, for example "A,B,C" gives "A". Text with no comma
    ''' is returned whole.
    ''' </summary>
    Private Function getcode(ByVal code As String) As String

        Dim retvalue As String = ""
        If code.Contains(",") Then
            Dim cadchar() As Char = code.ToCharArray()
            For i As Integer = 0 To cadchar.Length - 1
                If cadchar(i) = "," Then Exit For
                retvalue = retvalue & cadchar(i)
            Next
        Else
            retvalue = code
        End If
        Return retvalue
    End Function

    ''' <summary>
    ''' Two codes count as the same flame when the flame table maps them to the same integer.
    ''' </summary>
    Private Function isSameFlame(ByVal code1 As String, ByVal code2 As String) As Boolean
        Dim retvalue As Boolean = False
        Dim flame1 As Integer = pFlameCodes.getFlameCode(code1)
        Dim flame2 As Integer = pFlameCodes.getFlameCode(code2)
        If flame1 = flame2 Then retvalue = True
        Return retvalue
    End Function

    ''' <summary>
    ''' Returns a copy with one more row: a sentinel whose time is the last row's time plus 1000 ms,
    ''' with duration "0" and "Last" in the code column. Other steps use it as a later time to
    ''' measure against and as an end marker. The input must have at least one row.
    ''' </summary>
    Private Function addLastRow(ByVal data As String(,)) As String(,)
        Dim dataRetVal(CInt(data.Length / 5), 4) As String
        Dim lastrowData As Integer = CInt(data.Length / 5 - 1)
        Dim cad As Integer = CInt(data.Length / 5)
        For j As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            dataRetVal(j, 0) = data(j, 0)
            dataRetVal(j, 1) = data(j, 1)
            dataRetVal(j, 2) = data(j, 2)
            dataRetVal(j, 3) = data(j, 3)
            dataRetVal(j, 4) = data(j, 4)

        Next
        ' For example, a last row at 61500 gives a sentinel at 62500. The "0" duration keeps the
        ' duration fillers from treating the sentinel as empty.
        dataRetVal(cad, 0) = (CInt(data(lastrowData, 0)) + 1000).ToString
        dataRetVal(cad, 1) = "0"
        dataRetVal(cad, 2) = "0"
        dataRetVal(cad, 3) = ""
        dataRetVal(cad, 4) = "Last"
        Return dataRetVal
    End Function

    ''' <summary>
    ''' Overwrites column 1 of every row except the first with the gap in milliseconds from the
    ''' previous row. For example, 5000 then 7500 gives "2500". Row 0 keeps its value.
    ''' </summary>
    Private Function arrangeTimes(ByVal data As String(,)) As String(,)
        For j As Integer = 1 To CInt(data.Length / 5 - 1) Step 1
            data(j, 1) = (CDbl(data(j, 0)) - CDbl(data(j - 1, 0))).ToString
        Next
        Return data
    End Function

    ''' <summary>
    ''' Reads all rows, ordered by LaunchTime, into a rows-by-5 array. The columns are: 0 the time
    ''' in milliseconds, 1 the launch-time text, 2 the duration in seconds or "" to be computed
    ''' later, 3 the location and 4 the code from Description. It returns Nothing when the row count
    ''' query fails or the table is empty.
    ''' </summary>
    Private Function getAllData(ByVal cn As OleDbConnection, ByVal fileExt As String) As String(,)
        Dim rowsTotal As Integer = getRowsTotal(cn, fileExt)
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader = Nothing
        If Not (rowsTotal = -1) Then
            ' getRowsTotal returns the highest row index, so this declares exactly count rows of
            ' five columns.
            Dim data(rowsTotal, 4) As String
            cn.Open()
            Dim i As Integer = 0
            If fileExt = ".fir" Then
                cmd = New OleDbCommand("select LaunchTimeMS,Comment,Location,Description,LaunchTimeText from FireData order by LaunchTime ASC", cn)
            ElseIf fileExt = ".scr" Then
                cmd = New OleDbCommand("select LaunchTimeMS,Comment,Location,Description,LaunchTimeText from ScriptData order by LaunchTime ASC", cn)
            End If

            reader = cmd.ExecuteReader()
            While reader.Read()
                data(i, 0) = reader.GetInt32(0).ToString
                data(i, 1) = reader.GetString(4)
                ' Keeps only the first 11 characters of the launch-time text, so the text must be
                ' at least that long.
                data(i, 1) = data(i, 1).Remove(11, data(i, 1).Length - 11)
                ' A null Comment makes GetString throw, and the row then gets an empty duration to
                ' be computed later.
                Try
                    data(i, 2) = reader.GetString(1)
                Catch e As Exception
                    data(i, 2) = ""
                End Try

                data(i, 3) = reader.GetString(2)
                data(i, 4) = reader.GetString(3)
                ' A Comment of "0" is treated like an empty one, so the duration is computed from
                ' the gap to the next time.
                If data(i, 2) = "0" Then
                    data(i, 2) = ""
                ElseIf data(i, 2) <> "" Then
                    Try
                        ' The round trip through Double normalizes the number, for example "1.50"
                        ' becomes "1.5". This lets the merge steps compare durations as text.
                        data(i, 2) = CType(CDbl(data(i, 2)), String)
                    Catch exc As Exception
                        reader.Close()
                        cn.Close()
                        ' On a Comment that is not a number, the partly filled array is returned
                        ' with "ERROR" in its first cell. The callers turn that into the
                        ' comment-column message.
                        data(0, 0) = "ERROR"
                        Return data
                    End Try
                End If

                i = i + 1
            End While
            reader.Close()
            cn.Close()
            Return data
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the count of Description values minus one, which is the highest row index. If the
    ''' query cannot run, it closes the connection and returns -1. An empty table also gives -1, so
    ''' callers treat it the same as an unreadable file.
    ''' </summary>
    Private Function getRowsTotal(ByRef cn As OleDbConnection, ByVal fileExt As String) As Integer
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader = Nothing
        Dim count As Integer
        cn.Open()
        If fileExt = ".fir" Then
            cmd = New OleDbCommand("select count(Description) from FireData", cn)
        ElseIf fileExt = ".scr" Then
            cmd = New OleDbCommand("select count(Description) from ScriptData", cn)
        End If

        Try
            reader = cmd.ExecuteReader()
        Catch e As Exception
            cn.Close()
            Return -1
        End Try


        While reader.Read()
            count = reader.GetInt32(0)
        End While
        reader.Close()
        cn.Close()
        Return count - 1
    End Function

    ''' <summary>
    ''' Formats the local current date as the day with an English ordinal suffix, the English month
    ''' name, then the year. The result does not depend on the current culture.
    ''' </summary>
    Private Function getDateString() As String
        Dim day As Integer
        Dim th As String
        Dim month As Integer
        Dim mon As String
        Dim dateToday As DateTime = DateTime.Now

        day = dateToday.Day
        ' Days 11, 12 and 13 fall through to "th", and days 21, 22 and 23 take "st", "nd" and "rd"
        ' like 1, 2 and 3.
        If (day = 1) Or (day = 21) Or (day = 31) Then
            th = "st"
        ElseIf (day = 2) Or (day = 22) Then
            th = "nd"
        ElseIf (day = 3) Or (day = 23) Then
            th = "rd"
        Else
            th = "th"
        End If

        month = dateToday.Month
        Select Case month
            Case 1
                mon = "January"
            Case 2
                mon = "February"
            Case 3
                mon = "March"
            Case 4
                mon = "April"
            Case 5
                mon = "May"
            Case 6
                mon = "June"
            Case 7
                mon = "July"
            Case 8
                mon = "August"
            Case 9
                mon = "September"
            Case 10
                mon = "October"
            Case 11
                mon = "November"
            Case 12
                mon = "December"
        End Select
        Return day.ToString & th & " " & mon & " " & dateToday.Year.ToString
    End Function

    ''' <summary>
    ''' Replaces each flame code in column 4 with its yellow form from the flame table, changing the
    ''' passed array in place. Codes that already contain YEL, and codes that are not flame codes,
    ''' are left as they are.
    ''' </summary>
    Public Function ConvertToLPG(ByVal data(,) As String) As String(,)
        Dim newcode As String

        For i As Integer = 0 To CInt(data.Length / 5 - 1) Step 1
            ' Codes that already contain "YEL", and codes that are not flame codes (the lights),
            ' are left unchanged.
            If data(i, 4).Contains("YEL") = False And pFlameCodes.isFlameCode(data(i, 4)) Then
                newcode = pFlameCodes.convertColorToYellowCode(data(i, 4))
                ' A code the table cannot convert makes the whole result Nothing, which callers
                ' report as incorrect flame codes.
                If newcode = "" Then data = Nothing : Exit For
                data(i, 4) = newcode
            End If

        Next

        Return data
    End Function

#End Region

End Class
