Imports Microsoft.Office.Interop
''' <summary>
''' Builds the per-flame-code summary of seconds and times used from a .fir or .scr database, and
''' writes it as a Word document or a text table.
''' </summary>
Public Class FlamesSecSummaryRep

    ''' <summary>
    ''' Last index of the unique flame codes, set by getFlameCodes. getCRData sizes the summary
    ''' array with it.
    ''' </summary>
    Private TotalRows As Integer = 0
    Private pFlameCodes As New FlameCodes()
    Private pFilesMgn As New FilesManager()
    ''' <summary>
    ''' Next free row in the summary array, and rows below it hold codes.
    ''' </summary>
    Private lastArrayPos As Integer = 0

    Public Sub New()

    End Sub

    Public Sub RemoveDataMDB()
        pFlameCodes.RemoveMDB()
    End Sub

    'Main part. This function returns the Flame Codes data used the the Documents/Excel files
    Private Function getCRData(ByVal MDBFilePath As String, ByVal fileExt As String, ByVal LPG As Boolean, ByVal FlameDuration1 As Double, ByVal FlameDuration2 As Double) As String(,)
        Dim codes() As String

        ' Each helper opens and closes this connection itself, so it is closed between calls.
        Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBFilePath)
        lastArrayPos = 0

        'Get all the data from the database
        Dim data(,) As String = Me.getAllData(cn, fileExt)
        ' No rows (or no readable table) give an empty summary; a Comment that is not a number, none.
        If data Is Nothing Then Return New String(-1, 2) {}
        If data(0, 0) = "ERROR" Then Return Nothing

        'Refine codes in array (data) if it's LPG
        If (LPG = True) Then
            'This function converts other colors to yellow codes; Nothing when one cannot be
            data = Me.ConvertToLPG(data)
            If data Is Nothing Then Return Nothing

            'Get unique Flame Codes
            codes = Me.getFlameCodes(data)
        Else
            'Get unique Flame Codes
            codes = Me.getFlameCodes(cn, fileExt)
        End If

        '###################################################################

        'Add flames firing time
        data = Me.addFlamesFiringTime(data, FlameDuration1, FlameDuration2)

        'Arrange times
        data = Me.arrangeTimes(data)

        data = Me.convertTimes(data)

        '###################################################################

        'Array to write data to Summary Report
        Dim SummaryDB(0 To (TotalRows), 0 To (3 - 1)) As String

        ''#############################################
        ''DB Arrangement:
        ''0, 0 = ChannelCode
        ''0, 1 = Seconds Used
        ''0, 2 = Number of times Used
        ''##############################################

        SummaryDB = Me.addSingleCodes(SummaryDB, codes, data)

        ' Single codes are placed first, so each group's seconds and times are added onto the rows
        ' of its channel codes that already exist. Channels not seen yet get new rows after them.
        SummaryDB = Me.addGroupCodes(SummaryDB, codes, data)

        Return SummaryDB
    End Function

    Private Function addSingleCodes(ByVal SummaryDB As String(,), ByVal codes() As String, ByVal data As String(,)) As String(,)
        Dim TotalSecs
        Dim pos As Integer
        Dim result As Boolean

        ' i also indexes codes. Its length is at least the summary row count, because
        ' TotalRows is one less than the number of unique codes.
        For i As Integer = 0 To (SummaryDB.Length / 3) - 1

            If (codes(i) <> Nothing) Then
                result = Me.isSingleCode(codes(i))

                If (result = True) Then

                    ' A code is added only once, and later duplicates in codes are skipped.
                    pos = Me.arrayContainsCode(SummaryDB, codes(i))
                    If (pos = -1) Then
                        'Code not found. Add new code to array

                        SummaryDB(lastArrayPos, 0) = codes(i)

                        ' TotalSecs is the Object array from getTotalSeconds: (0) seconds, (1)
                        ' times.
                        TotalSecs = Me.getTotalSeconds(data, codes(i))
                        SummaryDB(lastArrayPos, 1) = TotalSecs(0)
                        SummaryDB(lastArrayPos, 2) = TotalSecs(1)

                        lastArrayPos += 1

                    End If
                End If
            End If
        Next
        Return SummaryDB
    End Function

    ''' <summary>
    ''' A single code carries a four-letter color prefix followed by an underscore.
    ''' </summary>
    Private Function isSingleCode(ByVal code As String) As Boolean
        Dim SingleCode As Boolean = False
        If (code.Contains("YEL_") Or code.Contains("BLU_") Or code.Contains("RED_") Or code.Contains("GRN_")) Then
            'Is single code
            SingleCode = True
        End If
        Return SingleCode
    End Function

    ''' <summary>
    ''' Returns the first row whose code equals code, or -1.
    ''' </summary>
    Private Function arrayContainsCode(ByVal SummaryDB As String(,), ByVal code As String) As Integer
        Dim Pos As Integer = -1

        For i As Integer = 0 To (SummaryDB.Length / 3) - 1
            If (SummaryDB(i, 0) = code) Then
                'The code is already in the DB
                'Return index
                Return i
            End If
        Next

        Return Pos
    End Function

    Private Function addGroupCodes(ByVal SummaryDB As String(,), ByVal codes() As String, ByVal data As String(,)) As String(,)
        'Add this group code and accumulate the total seconds it uses
        Dim channels() As String
        Dim TotalSecs

        '####################################
        ''DB Arrangement:
        ''0, 0 = ChannelCode
        ''0, 1 = Seconds Used
        ''0, 2 = Number of times Used
        ''##############################################

        For i As Integer = 0 To (SummaryDB.Length / 3) - 1
            If (codes(i) <> Nothing) Then

                If (Me.isGroupCode(codes(i)) = True) Then

                    channels = pFlameCodes.getChannelsCodesFromGroupCode(codes(i))
                    TotalSecs = Me.getTotalSeconds(data, codes(i))

                    ' Every channel of the group is credited with the group's full seconds and
                    ' count. A group fired 3 times for 4.5 s in total, with two channels, adds 4.5
                    ' s and 3 times to both.
                    SummaryDB = getSingleCodesFromGroupCode(SummaryDB, channels, CDbl(TotalSecs(0)), CInt(TotalSecs(1)))
                End If
            End If
        Next
        Return SummaryDB
    End Function

    Private Function isGroupCode(ByVal code As String) As Boolean
        Dim GroupCode As Boolean = False

        ' These two-letter prefixes do not occur inside the four-letter single-code prefixes. A
        ' code is treated as both kinds only if it contains one of each.
        If (code.Contains("RD_") Or code.Contains("BL_") Or code.Contains("YE_") Or code.Contains("GR_")) Then
            'Is group code
            GroupCode = True
        End If

        Return GroupCode
    End Function

    ''' <summary>
    ''' Each channel is added to its existing row or appended through addNewCodeIntoArray, which may
    ''' enlarge and replace SummaryDB.
    ''' </summary>
    Private Function getSingleCodesFromGroupCode(ByVal SummaryDB As String(,), ByVal channels() As String, ByVal TotalSecs As Double, ByVal TotalTimes As Integer) As String(,)
        'If the single code is already in the DB, its seconds and times are accumulating,
        'otherwise it adds a new code to the array and then accumulating the seconds and times.

        Dim AlreadyAdded As Boolean
        For i As Integer = 0 To (channels.Length - 1)
            AlreadyAdded = False
            For j As Integer = 0 To (SummaryDB.Length / 3) - 1

                ' The scan does not stop at a match, so every row holding this code is updated.
                If (SummaryDB(j, 0) = channels(i)) Then
                    'The code is already in the DB
                    SummaryDB(j, 1) = CDbl(SummaryDB(j, 1)) + TotalSecs
                    ' Values are stored as text, so they are parsed and written back as strings on
                    ' each addition.
                    SummaryDB(j, 2) = CInt(SummaryDB(j, 2)) + TotalTimes
                    AlreadyAdded = True
                End If
            Next

            If (AlreadyAdded = False) Then
                'The code is not in the DB
                SummaryDB = Me.addNewCodeIntoArray(SummaryDB, channels(i), TotalSecs, TotalTimes)
            End If
        Next
        Return SummaryDB
    End Function

    Private Function addNewCodeIntoArray(ByVal SummaryDB As String(,), ByVal code As String, ByVal TotalSecs As Double, ByVal TotalTimes As Integer) As String(,)
        'Make array bigger if it's the case before adding the new code
        If (lastArrayPos >= (SummaryDB.Length / 3) - 1) Then
            ' The array may be replaced here, so callers must keep using the returned array, not
            ' the one they passed in.
            SummaryDB = makeArrayBigger(SummaryDB)
        End If

        'Add new code
        SummaryDB(lastArrayPos, 0) = code
        SummaryDB(lastArrayPos, 1) = TotalSecs
        SummaryDB(lastArrayPos, 2) = TotalTimes
        lastArrayPos += 1
        Return SummaryDB
    End Function

    Private Function makeArrayBigger(ByVal SummaryDB As String(,)) As String(,)
        ' The new upper bound is twice the old row count, so 5 rows (0 to 4) become 11 rows (0 to
        ' 10). Rows are copied in order, so indexes and lastArrayPos stay valid.
        Dim tempArray(0 To CInt((SummaryDB.Length / 3) * 2), 0 To (3 - 1)) As String
        For r As Integer = 0 To (SummaryDB.Length / 3) - 1
            tempArray(r, 0) = SummaryDB(r, 0)
            tempArray(r, 1) = SummaryDB(r, 1)
            tempArray(r, 2) = SummaryDB(r, 2)
        Next

        Return tempArray
    End Function

    Private Function addFlamesFiringTime(ByVal data As String(,), ByVal FlameDuration1 As Double, ByVal FlameDuration2 As Double) As String(,)
        'data: (0,0) Absolute Time - in milliseconds
        '        (0,1) Time Text
        '        (0,2) Comment (Timer/Groups)
        '        (0,3) Fire Channel Location
        '        (0,4) Flame Code

        Dim custom As Double
        Dim a, b, row As Integer

        'Loop each flame code
        For I As Integer = 0 To (data.Length / 5) - 1

            'If Comment = "" then this is a flame code
            If (data(I, 2) = "") Then
                'First flame code found

                If (I = (data.Length / 5) - 1) Then
                    'End of data

                    custom = 1
                    data(I, 2) = custom.ToString
                    Exit For
                End If

                'Get the next Flame Code (different in time)
                row = Me.searchNextTimeRow(data, I)

                a = CInt(data(I, 0))
                b = CInt(data(row, 0))

                ' The duration in seconds is the gap to the next different launch time minus
                ' FlameDuration1, never below FlameDuration2. With 12000 and 15500 ms,
                ' FlameDuration1 0.5 and FlameDuration2 1, the result is 3.5 - 0.5 = 3. A 1200 ms
                ' gap gives 0.7, which is raised to 1.
                custom = b - a
                custom = custom / 1000
                custom = custom - FlameDuration1

                If (custom < FlameDuration2) Then
                    custom = FlameDuration2
                End If

                data(I, 2) = custom.ToString
            End If
        Next
        Return data
    End Function

    Private Function searchNextTimeRow(ByVal data As String(,), ByVal pos As Integer) As Integer
        Dim res As Integer
        ' Returns 0 when no later row has a different time.
        For i As Integer = (pos + 1) To (data.Length / 5) - 1
            If (data(pos, 0) <> data(i, 0)) Then
                'Found next element with a different time
                res = i
                Exit For
            End If
        Next
        Return res
    End Function

    'Function helper used to actually create reports
    Public Function CreateDocFile(ByVal MDBFilePath As String, ByVal DOCFilePath As String, ByVal FileName As String, ByVal FileExtension As String, ByVal LPG As Boolean, ByVal MaxSeconds As Integer, ByVal FlameDuration1 As Double, ByVal FlameDuration2 As Double) As Boolean
        Dim Result As Boolean = False

        'If file exists then delete it
        If (System.IO.File.Exists(DOCFilePath) = True) Then
            System.IO.File.Delete(DOCFilePath)
        Else
            Me.CreateReportFolder(DOCFilePath)
        End If

        Dim Data(,) As String = Me.getCRData(MDBFilePath, FileExtension, LPG, FlameDuration1, FlameDuration2)
        If Data Is Nothing Then Return Result

        '##########################################################
        'Create a new Word application
        Dim wordApplication1 As Word.Application
        wordApplication1 = CType(CreateObject("Word.Application"), Word.Application)

        'Add a new empty document
        Dim doc As Word.Document = wordApplication1.Documents.Add()
        ' Clearing the new document keeps range positions counted from 0 for the header offset
        ' below.
        doc.Range.Delete()

        ' Make a Selection that is equivalent to the entire document
        Dim selection As Word.Selection = wordApplication1.Selection
        Dim r As Word.Range
        Dim r2 As Word.Range

        Dim hasMaxSecondsFlamesCode As Boolean = False
        'Add Header
        With selection
            r = doc.Range(0, 0)
            r.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter

            .Font.Name = "Verdana"
            .Font.Size = "24"
            .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            .TypeText("ZendeLor Flames Wizard [v1.0]")
            .TypeParagraph()

            .Font.Size = "16"
            .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            .TypeText(FileName & FileExtension)
            .TypeParagraph()
            .TypeParagraph()

            .Font.Size = "12"
            .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            .TypeText("   ")
        End With

        Dim header As String = "ZendeLor Flames Wizard [v1.0]" & FileName & FileExtension
        ' The header was typed as title, paragraph mark, file name and two more paragraph marks,
        ' each mark one character, so header.Length + 3 is the start of the line holding the three
        ' spaces. With the 28-character title and "Show.scr" the table goes at position 39.
        r2 = doc.Range((header.Length + 3), (header.Length + 3))
        r.Font.Name = "Verdana"
        r.Font.Size = 12

        ' Create a table: one row for the header and one for each of the lastArrayPos codes
        Dim t As Word.Table = doc.Tables.Add(r2, Me.lastArrayPos + 1, 3)
        t.Cell(1, 1).Range.Text = "Flame Code"
        t.Cell(1, 2).Range.Text = "Seconds Used"
        t.Cell(1, 3).Range.Text = "# of Times Used"

        t.Cell(1, 1).Shading.BackgroundPatternColor = 13421772 'gray
        t.Cell(1, 2).Shading.BackgroundPatternColor = 13421772 'gray
        t.Cell(1, 3).Shading.BackgroundPatternColor = 13421772 'gray

        t.Cell(1, 1).Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
        t.Cell(1, 2).Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
        t.Cell(1, 3).Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter

        Dim row As Integer = 2
        Dim a As Double
        Dim b As Integer
        For i As Integer = 0 To (Data.Length / 3) - 1
            If (Data(i, 0) = Nothing) Then
                Exit For
            End If

            ' Codes at or above MaxSeconds get " (*)" and red text, and the footnote is written
            ' after the table.
            If (CDbl(Data(i, 1)) >= MaxSeconds) Then
                hasMaxSecondsFlamesCode = True
                t.Cell(row, 1).Range.Text = Data(i, 0) & " (*)"

                'Text color change to red
                t.Cell(row, 1).Range.Font.Color = Word.WdColor.wdColorRed
                t.Cell(row, 2).Range.Font.Color = Word.WdColor.wdColorRed
                t.Cell(row, 3).Range.Font.Color = Word.WdColor.wdColorRed
            Else
                t.Cell(row, 1).Range.Text = Data(i, 0)

                'Text color change to black
                t.Cell(row, 1).Range.Font.Color = Word.WdColor.wdColorBlack
                t.Cell(row, 2).Range.Font.Color = Word.WdColor.wdColorBlack
                t.Cell(row, 3).Range.Font.Color = Word.WdColor.wdColorBlack
            End If

            t.Cell(row, 2).Range.Text = Data(i, 1)
            t.Cell(row, 3).Range.Text = Data(i, 2)

            ' row / 2 is whole for even rows. For odd rows it ends in .5 and never equals the
            ' rounded value. So only odd table rows (3, 5, ...) get the light shading, and row 1
            ' is the header.
            b = Math.Round(row / 2)
            a = row / 2
            If (a <> b) Then
                'Apply gray color to odd rows
                t.Cell(row, 1).Shading.BackgroundPatternColor = 15132390
                t.Cell(row, 2).Shading.BackgroundPatternColor = 15132390
                t.Cell(row, 3).Shading.BackgroundPatternColor = 15132390
            End If

            'Add some formatting
            t.Cell(row, 2).Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
            t.Cell(row, 3).Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight

            row += 1

        Next

        selection.TypeParagraph()

        selection.TypeParagraph()

        If (hasMaxSecondsFlamesCode = True) Then
            selection.Font.Size = "10"
            selection.Font.Color = Word.WdColor.wdColorBlack
            selection.TypeText("(*) Flame Code is being used more than " & MaxSeconds.ToString & " seconds.")
        End If

        selection = Nothing

        Dim doc2 As Word.Document = wordApplication1.ActiveDocument
        doc2.SaveAs(DOCFilePath)
        doc2.Close()

        Result = True

        doc2 = Nothing
        wordApplication1.Quit()

        Return Result
    End Function

    Public Function CreateTxtFile(ByVal MDBFilePath As String, ByVal TXTFilePath As String, ByVal FileName As String, ByVal FileExtension As String, ByVal LPG As Boolean, ByVal MaxSeconds As Integer, ByVal FlameDuration1 As Double, ByVal FlameDuration2 As Double) As Boolean
        Dim Result As Boolean = False

        Dim Data(,) As String = Me.getCRData(MDBFilePath, FileExtension, LPG, FlameDuration1, FlameDuration2)
        If Data Is Nothing Then Return Result

        Dim DataStr As String

        Dim objReader As System.IO.StreamReader

        'If file exists then delete it
        If (System.IO.File.Exists(TXTFilePath) = True) Then
            System.IO.File.Delete(TXTFilePath)
        Else
            Me.CreateReportFolder(TXTFilePath)
        End If

        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(TXTFilePath)

        'Write report header (ZendeLor Flames Wizard [v1.0]\n" & _File name & file extension)
        objWriter.WriteLine("ZendeLor Flames Wizard [v1.0]")
        objWriter.WriteLine(FileName & FileExtension)
        objWriter.WriteLine()
        objWriter.WriteLine()
        Dim hasMaxSecondsFlamesCode As Boolean = False

        'Write data
        objWriter.WriteLine("--------------------------------------------------------")
        objWriter.WriteLine("|   Flame  Code   |   Seconds Used   | # of Times Used |")
        objWriter.WriteLine("--------------------------------------------------------")
        For I As Integer = 0 To (Data.Length / 3) - 1

            If (Data(I, 0) = Nothing) Then
                Exit For
            End If

            If (CDbl(Data(I, 1)) >= MaxSeconds) Then
                hasMaxSecondsFlamesCode = True
                DataStr = "| " & Data(I, 0) & " (*)    |"
            Else
                DataStr = "| " & Data(I, 0) & "        |"
            End If

            If (Data(I, 1).Length = 1) Then
                ' Cells are right-aligned by padding. The seconds cell is 18 characters between
                ' bars, so "4.5" gets 14 spaces, the value and one space.
                DataStr = DataStr & "                " & Data(I, 1) & " |"
            ElseIf (Data(I, 1).Length = 2) Then
                DataStr = DataStr & "               " & Data(I, 1) & " |"
            ElseIf (Data(I, 1).Length = 3) Then
                DataStr = DataStr & "              " & Data(I, 1) & " |"
            ElseIf (Data(I, 1).Length = 4) Then
                DataStr = DataStr & "             " & Data(I, 1) & " |"
            ElseIf (Data(I, 1).Length = 5) Then
                DataStr = DataStr & "            " & Data(I, 1) & " |"
            ElseIf (Data(I, 1).Length = 6) Then
                DataStr = DataStr & "           " & Data(I, 1) & " |"
            Else
                DataStr = DataStr & Data(I, 1).PadLeft(17) & " |"
            End If

            If (Data(I, 2).Length = 1) Then
                ' The times cell is 17 characters between bars, so "3" gets 15 spaces before it.
                DataStr = DataStr & "               " & Data(I, 2) & " |"
            ElseIf (Data(I, 2).Length = 2) Then
                DataStr = DataStr & "              " & Data(I, 2) & " |"
            ElseIf (Data(I, 2).Length = 3) Then
                DataStr = DataStr & "             " & Data(I, 2) & " |"
            ElseIf (Data(I, 2).Length = 4) Then
                DataStr = DataStr & "            " & Data(I, 2) & " |"
            ElseIf (Data(I, 2).Length = 5) Then
                DataStr = DataStr & "           " & Data(I, 2) & " |"
            ElseIf (Data(I, 2).Length = 6) Then
                DataStr = DataStr & "          " & Data(I, 2) & " |"
            End If

            objWriter.WriteLine(DataStr)
            objWriter.WriteLine("--------------------------------------------------------")
        Next
        objWriter.WriteLine()
        objWriter.WriteLine()

        If (hasMaxSecondsFlamesCode = True) Then
            objWriter.WriteLine("(*) Flame Code is being used more than " & MaxSeconds.ToString & " seconds.")
        End If

        objWriter.Flush()
        objWriter.Close()

        objReader = System.IO.File.OpenText(TXTFilePath)

        'Test to see if the text went into the file
        If (objReader.ReadLine = "ZendeLor Flames Wizard [v1.0]") Then
            Result = True
        End If
        objReader.Close()

        Return Result
    End Function

    'Helper function
    Private Function getTotalSeconds(ByVal data As String(,), ByVal code As String) As Object()
        Dim TotalSecs As Double = 0
        Dim result(1) As Object
        Dim TotalTimes As Integer = 0
        For i As Integer = 0 To (data.Length / 5) - 1
            If (data(i, 4) = code) Then
                ' Column 2 must hold a number on every row. It is either the duration set by
                ' addFlamesFiringTime or the comment value parsed in getAllData.
                TotalSecs = TotalSecs + CDbl(data(i, 2))
                TotalTimes += 1
            End If
        Next
        result(0) = TotalSecs
        result(1) = TotalTimes

        Return result
    End Function

    Private Function CreateReportFolder(ByVal FilePath As String) As String
        Dim NewFilePath As String = pFilesMgn.getFilePathOnly(FilePath)
        Dim temp() As Char = NewFilePath.ToCharArray
        ' The last character of the folder path is dropped before it goes to createCRFolder.
        NewFilePath = New String(temp, 0, temp.Length - 1)

        NewFilePath = pFilesMgn.createCRFolder(NewFilePath)

        Return NewFilePath
    End Function

    'Get unique Flame Codes from the data array
    Private Function getFlameCodes(ByVal data As String(,)) As String()
        ' Sized to the row count, so slots after the last unique code stay Nothing.
        Dim codes(0 To (data.Length / 5) - 1) As String
        Dim codesPos As Integer = 0
        For i As Integer = 0 To (data.Length / 5) - 1

            If (Not (ArrayContains(data(i, 4), codes))) Then
                codes(codesPos) = data(i, 4)
                ' TotalRows tracks the index of the last unique code added.
                TotalRows = codesPos
                codesPos += 1
            End If
        Next
        Return codes
    End Function

    Private Function ArrayContains(ByVal code As String, ByVal codes() As String) As Boolean
        Dim Contains As Boolean = False
        For i As Integer = 0 To codes.Length - 1
            If (codes(i) = code) Then
                Contains = True
                Exit For
            End If
        Next
        Return Contains
    End Function

    Private Function arrangeTimes(ByVal data As String(,)) As String(,)
        For i As Integer = 1 To (data.Length / 5) - 1
            'Subtract actual time to the previous time (for some action) the get a time in milliseconds
            data(i, 1) = CDbl(data(i, 0)) - CDbl(data(i - 1, 0))
        Next
        Return data
    End Function

    Private Function convertTimes(ByVal data As String(,)) As String(,)
        Dim temp As Integer
        For i As Integer = 0 To (data.Length / 5) - 1
            'Convert the time in milliseconds to tenths of a second
            If (i = 0) Then
                ' Row 0 uses its absolute time and other rows the gap from arrangeTimes.
                ' Milliseconds times 10 over 1000 gives tenths of a second. Storing that in an
                ' Integer rounds half to even, so 1250 ms gives 12 and 1350 ms gives 14.
                temp = ((CDbl(data(i, 0)) * 10) / (1000))
            Else
                temp = ((CDbl(data(i, 1)) * 10) / (1000))
            End If
            data(i, 1) = temp
        Next
        Return data
    End Function

    'If a color code is not a yellow one, then calculates the number of the code then calculates the corresponding yellow code
    Private Function ConvertToLPG(ByVal data As String(,)) As String(,)
        Dim NewCode As String
        For i As Integer = 0 To (data.Length / 5) - 1
            ' Codes that are not flame codes (the lights) stay as they are.
            If (data(i, 4).Contains("YEL") = False) And pFlameCodes.isFlameCode(data(i, 4)) Then
                NewCode = pFlameCodes.convertColorToYellowCode(data(i, 4))
                If (NewCode = "") Then
                    data = Nothing
                    Exit For
                Else
                    data(i, 4) = NewCode
                End If
            End If
        Next
        Return data
    End Function

    Private Function getAllData(ByVal cn As OleDb.OleDbConnection, ByVal fileExt As String) As String(,)

        Dim data(,) As String 'data(0): ABS Time | data(1): Time Text | data(2): Comment | data(3): Flame Location | data(4): Flame Code

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader = Nothing

        Dim RowsTotal As Integer = getRowsTotal(cn, fileExt)

        If (RowsTotal <> (-1)) Then
            ReDim data(0 To RowsTotal, 0 To (5 - 1))
            cn.Open()
            Dim I As Integer = 0

            If (fileExt = ".fir") Then
                'Fire File

                cmd = New OleDb.OleDbCommand("select LaunchTimeMS,Comment,Location,Description,LaunchTimeText from FireData order by LaunchTime ASC", cn)

            ElseIf (fileExt = ".scr") Then
                'Script File

                cmd = New OleDb.OleDbCommand("select LaunchTimeMS,Comment,Location,Description,LaunchTimeText from ScriptData order by LaunchTime ASC", cn)
            End If

            ' Rows come sorted by LaunchTime, which addFlamesFiringTime and arrangeTimes need
            ' since they compare each row with the following or preceding one.
            reader = cmd.ExecuteReader

            While (reader.Read)
                data(I, 0) = CStr(reader.GetInt32(0)) 'ABS Time

                data(I, 1) = reader.GetString(4)
                ' Keeps only the first 11 characters of the time text, and shorter text makes
                ' Remove throw.
                data(I, 1) = data(I, 1).Remove(11, data(I, 1).Length - 11)

                ' A NULL comment makes GetString throw, so it is stored as empty, the same as a
                ' flame row.
                Try
                    data(I, 2) = reader.GetString(1)
                Catch ex As Exception
                    data(I, 2) = ""
                End Try

                data(I, 3) = reader.GetString(2)
                data(I, 4) = reader.GetString(3)
                ' A comment of "0" also counts as no comment.
                If (data(I, 2) = "0") Then
                    data(I, 2) = ""
                ElseIf (data(I, 2) <> "") Then
                    Try
                        data(I, 2) = CDbl(data(I, 2))
                    Catch ex As Exception
                        ' A comment that is not a number ends the read. The connection is closed
                        ' and "ERROR" is put in data(0, 0) of the partly filled array.
                        reader.Close()
                        cn.Close()
                        data(0, 0) = "ERROR"
                        Return data
                    End Try

                End If

                I += 1
            End While
            reader.Close()
            cn.Close()
        End If

        Return data
    End Function

    Private Function getFlameCodes(ByVal cn As OleDb.OleDbConnection, ByVal fileExt As String) As String()
        Dim codes() As String 'data(0): Flame Code

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader = Nothing

        Dim RowsTotal As Integer = Me.getRowsTotal(cn, fileExt)

        If (RowsTotal <> (-1)) Then
            ' Sized by the total row count, so the distinct codes always fit. Slots past TotalRows
            ' stay Nothing.
            ReDim codes(0 To RowsTotal)
            cn.Open()
            Dim I As Integer = 0

            If (fileExt = ".fir") Then
                'Fire File

                cmd = New OleDb.OleDbCommand("select distinct Description from FireData", cn)

            ElseIf (fileExt = ".scr") Then
                'Script File

                cmd = New OleDb.OleDbCommand("select distinct Description from ScriptData", cn)
            End If

            reader = cmd.ExecuteReader

            While (reader.Read)
                codes(I) = reader.GetString(0) 'Flame Code
                I += 1
            End While
            ' TotalRows becomes the index of the last distinct code.
            TotalRows = I - 1
            reader.Close()
            cn.Close()
        End If

        Return codes
    End Function

    ''' <summary>
    ''' Returns the row count minus one, which is the last array index. -1 means an empty table or a
    ''' failed query. It opens and closes cn itself, so it must be called while cn is closed.
    ''' </summary>
    Private Function getRowsTotal(ByRef cn As OleDb.OleDbConnection, ByVal fileExt As String) As Integer
        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim data As Integer
        Dim cmd As OleDb.OleDbCommand
        cn.Open()
        If (fileExt = ".fir") Then
            'Fire File
            cmd = New OleDb.OleDbCommand("select count(Description) from FireData", cn)
        ElseIf (fileExt = ".scr") Then
            'Script File
            cmd = New OleDb.OleDbCommand("select count(Description) from ScriptData", cn)
        End If

        ' An extension other than .fir or .scr leaves cmd as Nothing. ExecuteReader then fails
        ' inside this Try and -1 is returned.
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            cn.Close()
            Return (-1)
        End Try

        While (reader.Read)
            data = reader.GetInt32(0)
        End While

        reader.Close()
        cn.Close()

        Return data - 1 '(-1) stands for the empty array
    End Function

End Class
