' Reads flame records from an Access database through OLE DB, totals the time credited to each
' distinct Description code, and writes the totals into a new Word document that is left open on
' screen. Both public entry points call getCRData, which chains getAllData, arrangeTimes,
' convertTimes and getFlameCodes, then fills one row per code with its summed seconds and row
' count. The helpers share one OleDbConnection that each opens and closes itself, so it must be
' closed between calls. Codes totalling 80 seconds or more are shown in red with an asterisk note.
Imports Microsoft.Office.Interop.Word
Imports System.Data.OleDb


Public Class SummaryReport

    ''' <summary>
    ''' Last index of the distinct flame codes. It is written by getFlameCodes and read by
    ''' getCRData.
    ''' </summary>
    Private TotalRows As Integer = 0

    ''' <summary>
    ''' Produces the table layout, with columns for flame code, total seconds and row count.
    ''' </summary>
    Public Sub createSummary(ByVal MDBFilePath As String)
        ' Get Data.
        Dim data As String(,) = getCRData(MDBFilePath)
        ' Create Word Document, unless a Comment is not a number
        If data IsNot Nothing Then CreateDocFile(data)
    End Sub


    ''' <summary>
    ''' Uses the same data as createSummary but writes it as coloured text lines, one per code.
    ''' </summary>
    Public Sub createSummary2(ByVal MDBFilePath As String)
        ' Get Data.
        Dim data As String(,) = getCRData(MDBFilePath)
        ' Create Word Document, unless a Comment is not a number
        If data IsNot Nothing Then CreateDocFile2(data)
    End Sub

    ''' <summary>
    ''' Word is started by late binding and left open for the user; the document is shown but never
    ''' saved or closed here.
    ''' </summary>
    Private Sub CreateDocFile(ByVal data As String(,))
        Dim WdApp As Microsoft.Office.Interop.Word.Application
        Dim WdDocumentCollection As Microsoft.Office.Interop.Word.Documents
        Dim WdDoc As Microsoft.Office.Interop.Word.Document
        Dim WdSel As Microsoft.Office.Interop.Word.Selection
        Dim WdRange As Microsoft.Office.Interop.Word.Range
        Dim WdTable As Microsoft.Office.Interop.Word.Table
        Dim x As Integer
        Dim lineCount As Integer

        ' Start Object
        WdApp = CreateObject("Word.Application")
        WdDocumentCollection = WdApp.Documents
        ' Add a new document
        WdDoc = WdDocumentCollection.Add()
        With WdDoc
            ' Delete all text
            .Range.Delete()
            WdSel = WdApp.Selection
            With WdSel
                ' Setup Font Settings
                .Font.Name = "Verdana"
                .Font.Size = "22"

                ' Types Text.
                .TypeText("ZendeLor Flames Wizard")
                .TypeParagraph()
                .TypeParagraph()
                .Font.Size = "16"
                .TypeText(" ")
            End With

            ' Setup Font Settings
            WdRange = .Range(22, 22)
            ' The range above is collapsed at character 22, which is the length of the typed title
            ' string, so the table is anchored right after the title text.
            WdRange.Font.Name = "Verdana"
            WdRange.Font.Size = 16

            ' Add a new table to document
            Dim size As Integer = (data.Length / 3) + 1
            ' Each data row has three elements, so data.Length / 3 is the code count; adding one
            ' leaves room for the header, e.g. 4 codes give 12 elements and a 5-row table, and no
            ' codes give a header-only table.
            WdTable = .Tables.Add(WdRange, size, 3)
            WdTable.Cell(1, 1).Range.Font.Size = 16
            WdTable.Cell(1, 1).Range.Text = "Flame Codes"
            WdTable.Cell(1, 2).Range.Text = "Total Seconds"
            WdTable.Cell(1, 3).Range.Text = "Total"


            WdTable.Cell(1, 1).Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
            WdTable.Cell(1, 2).Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
            WdTable.Cell(1, 3).Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter

            WdTable.Cell(1, 1).Shading.BackgroundPatternColor = WdColor.wdColorGray25
            WdTable.Cell(1, 2).Shading.BackgroundPatternColor = WdColor.wdColorGray25
            WdTable.Cell(1, 3).Shading.BackgroundPatternColor = WdColor.wdColorGray25


            ' Add table data
            lineCount = 2
            Dim exist As Boolean = False
            ' Table row lineCount stays one ahead of data index x because table row 1 holds the
            ' headings.
            For x = 0 To (data.Length / 3 - 1)
                WdTable.Cell(lineCount, 1).Range.Text = data(x, 0)
                WdTable.Cell(lineCount, 2).Range.Text = data(x, 1) & " Seconds"
                WdTable.Cell(lineCount, 3).Range.Text = data(x, 2)

                WdTable.Cell(lineCount, 1).Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphLeft
                WdTable.Cell(lineCount, 2).Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                WdTable.Cell(lineCount, 3).Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter

                ' data(x, 1) is a string that VB converts to a number for this comparison, so "80"
                ' is flagged and "79" is not; a flagged row's text is rewritten with the (*)
                ' marker.
                If data(x, 1) >= 80 Then
                    exist = True
                    WdTable.Cell(lineCount, 2).Range.Text = data(x, 1) & " Seconds (*)"
                    WdTable.Cell(lineCount, 1).Shading.BackgroundPatternColor = WdColor.wdColorRed
                    WdTable.Cell(lineCount, 2).Shading.BackgroundPatternColor = WdColor.wdColorRed
                    WdTable.Cell(lineCount, 3).Shading.BackgroundPatternColor = WdColor.wdColorRed
                End If

                lineCount += 1
            Next

            If exist Then
                ' The note goes into a separate one-cell table at the same anchoring range, and
                ' only when at least one row was flagged.
                WdTable = .Tables.Add(WdRange, 1, 1)
                WdTable.Cell(1, 1).Range.Text = "(*) Flame Code is being used more than 80 seconds."
            End If


        End With

        ' Show word.
        WdApp.Visible = True
    End Sub

    ''' <summary>
    ''' Each code becomes one typed paragraph with its total seconds; the count column of data is
    ''' not printed in this layout.
    ''' </summary>
    Private Sub CreateDocFile2(ByVal data As String(,))
        Dim WdApp As Microsoft.Office.Interop.Word.Application
        Dim WdDocumentCollection As Microsoft.Office.Interop.Word.Documents
        Dim WdDoc As Microsoft.Office.Interop.Word.Document
        Dim WdSel As Microsoft.Office.Interop.Word.Selection
        Dim WdRange As Microsoft.Office.Interop.Word.Range
        Dim x As Integer
        Dim exist As Boolean = False

        ' Start Object
        WdApp = CreateObject("Word.Application")
        WdDocumentCollection = WdApp.Documents
        ' Add a new document
        WdDoc = WdDocumentCollection.Add()
        With WdDoc
            ' Delete all text
            .Range.Delete()
            WdSel = WdApp.Selection
            ' The collapsed range at the start is centred so the first paragraph opens centred;
            ' the selection's alignment is also set for each heading below.
            WdRange = .Range(0, 0)
            WdRange.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter

            With WdSel
                ' Setup Font Settings
                .Font.Name = "Verdana"
                .Font.Size = "24"
                'Title
                .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                .TypeText("ZendeLor Flames Wizard [v1.0]")
                .TypeParagraph()
                .Font.Size = "16"
                .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                .TypeText("Bilbao ZendeLor Flames Choreography")
                .TypeParagraph()
                .TypeParagraph()
                .Font.Size = "12"
                .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphLeft

                ' The colour is set before every line because the selection keeps the previous
                ' line's colour, e.g. a 95-second code is typed red with (*) and a following
                ' 40-second code black.
                For x = 0 To (data.Length / 3 - 1)
                    If data(x, 1) >= 80 Then
                        exist = True
                        .Font.Color = WdColor.wdColorRed
                        .TypeText(data(x, 0) & "     " & data(x, 1) & " Seconds (*)")
                    Else
                        .Font.Color = WdColor.wdColorBlack
                        .TypeText(data(x, 0) & "     " & data(x, 1) & " Seconds")
                    End If

                    .TypeParagraph()
                Next

                .TypeParagraph()
                .TypeParagraph()
                .Font.Size = "10"
                .Font.Color = WdColor.wdColorBlack
                ' The note is typed only if some line was flagged, after two empty paragraphs.
                If exist Then
                .TypeText("(*) Flame Code is being used more than 80 seconds.")
                End If

            End With

        End With

        ' Show word.
        WdApp.Visible = True
    End Sub


    ''' <summary>
    ''' Builds the [code, total seconds, count] rows used by both document builders. The connection
    ''' opens the given .mdb file with the Jet 4.0 OLE DB provider; it is only created here, and
    ''' each helper opens and closes it.
    ''' </summary>
    Private Function getCRData(ByVal MDBFilePath As String) As String(,)
        Dim cn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBFilePath)

        ' Set a base array with all data
        Dim str As String(,) = getAllData(cn)
        ' No rows (or no readable table) give an empty summary; a Comment that is not a number, none.
        If str Is Nothing Then Return New String(-1, 2) {}
        ' The error marker is only ever written to element (0, 0), by getAllData.
        If str(0, 0) = "ERROR" Then Return Nothing
        ' Order matters: arrangeTimes puts the time gaps into column 1, and convertTimes then
        ' scales them.
        str = arrangeTimes(str)
        str = convertTimes(str)
        ' Code Name,Total Seconds,Count
        Dim objectToFill As String(,)
        Dim namesFlameCodesStr As String() = getFlameCodes(cn)
        ' TotalRows is only set inside getFlameCodes, so that call must come before this line.
        ' TotalRows is the last index, so the array holds exactly one row per distinct code.
        objectToFill = New String(TotalRows, 2) {}

        ' Slots that are Nothing or empty are skipped, which leaves every column of that result
        ' row as Nothing.
        For x As Integer = 0 To (objectToFill.Length / 3 - 1)
            If namesFlameCodesStr(x) <> vbNullString Then
                objectToFill(x, 0) = namesFlameCodesStr(x)
                objectToFill(x, 1) = getTotalSeconds(str, namesFlameCodesStr(x))
                ' The count comes from a separate query for each code, and it is -1 if that query
                ' cannot run.
                objectToFill(x, 2) = getFlameCodeCount(cn, namesFlameCodesStr(x))

            End If
        Next


        Return objectToFill
    End Function

    ' Returns All data from DB.
    Private Function getAllData(ByVal cn As OleDbConnection) As String(,)
        Dim dr As OleDbDataReader = Nothing
        ' Each row has five columns: 0 is the raw time, 1 is left empty for arrangeTimes, 2 is the
        ' Comment, 3 is the Location and 4 is the Description. Sizing from the count query gives
        ' rowsTotal + 1 rows.
        Dim rowsTotal As Integer = getRowsTotal(cn)
        Dim data As String(,) = Nothing

        ' Only when the row count could be read
        If rowsTotal <> -1 Then
            data = New String(rowsTotal, 4) {}
            Dim count As Integer
            cn.Open()
            count = 0
            ' The query has no ORDER BY, so rows are stored in the order the reader returns them,
            ' and the gaps are later computed in that order.
            Dim dataCmd As OleDbCommand = New OleDbCommand("select ScriptTimeMS,Comment,Location,Description from FireData", cn)

            dr = dataCmd.ExecuteReader()

            While dr.Read = True

                ' Time
                data(count, 0) = dr.GetInt32(0)

                ' Comment
                Try
                    ' When the Comment cannot be read as a string, for example a null, the default
                    ' 0.5 is stored so the numeric check below passes.
                    data(count, 2) = dr.GetString(1)
                Catch ex As Exception
                    data(count, 2) = "0.5"
                End Try

                ' Location
                data(count, 3) = dr.GetString(2)

                ' Desc
                data(count, 4) = dr.GetString(3)

                Try
                    ' A Comment that does not convert to Double stops the load: the reader and
                    ' connection are closed and element (0, 0) is set to ERROR, which getCRData
                    ' turns into Nothing.
                    data(count, 2) = CDbl(data(count, 2))
                Catch ex As Exception
                    dr.Close()
                    cn.Close()
                    data(0, 0) = "ERROR"
                    Return data
                End Try

                count += 1

            End While

            dr.Close()
            cn.Close()
        End If

        Return data
    End Function

    ' Returns total rows.
    Private Function getRowsTotal(ByRef cn As OleDbConnection) As Integer
        ' Returns the count minus one, which is the last index for a zero-based array. An empty
        ' table therefore gives -1, the same value returned when the query cannot run, so callers
        ' treat both cases alike. Only ExecuteReader is guarded.
        Dim rowsTotal As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        cn.Open()
        cmd = New OleDbCommand("select count(Description) from FireData", cn)
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            cn.Close()
            Return -1
        End Try

        ' count() yields a single row, and the loop keeps its value.
        While dr.Read = True
            rowsTotal = dr.GetInt32(0)
        End While
        dr.Close()
        cn.Close()
        Return rowsTotal - 1
    End Function

    ' Returns all flame codes.
    Private Function getFlameCodes(ByVal cn As OleDbConnection) As String()
        ' The array is sized for as many codes as there are counted rows; slots beyond the
        ' distinct codes stay Nothing.
        Dim rowsTotal As Integer = getRowsTotal(cn)
        Dim dataCmd As OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Dim codes As String() = Nothing

        ' If No Rows, Nothing.
        If rowsTotal <> -1 Then
            codes = New String(rowsTotal) {}
            Dim count As Integer
            cn.Open()
            count = 0
            dataCmd = New OleDbCommand("select distinct Description from FireData", cn)
            dr = dataCmd.ExecuteReader()
            While dr.Read = True
                codes(count) = dr.GetString(0)
                count += 1
            End While
            ' With 3 distinct codes read, count is 3 and TotalRows becomes 2.
            TotalRows = count - 1
            dr.Close()
            cn.Close()
        End If

        Return codes
    End Function

    ' Arrange Times.
    Private Function arrangeTimes(ByVal data As String(,)) As String(,)
        ' From row 1 on, column 1 gets the row's time minus the previous row's time, e.g. times 0,
        ' 500, 1300 give 500 and 800. Row 0 keeps column 1 empty. data.Length / 5 is the row count
        ' because each row has five columns.
        For x As Integer = 1 To (data.Length / 5 - 1)
            data(x, 1) = CDbl(data(x, 0)) - CDbl(data(x - 1, 0))
        Next
        Return data
    End Function

    ' Convert Times.
    Private Function convertTimes(ByVal data As String(,)) As String(,)
        Dim res As Integer
        ' Row 0 uses its raw time and every other row its gap. Each value is multiplied by 10,
        ' divided by 1000 and stored through the Integer res, so the fraction is rounded: 500
        ' gives 5, 1234 gives 12, and 250 gives 2 because VB rounds halves to even.
        For x As Integer = 0 To (data.Length / 5 - 1)
            If x = 0 Then
                res = CDbl(data(x, 0)) * 10 / 1000
            Else
                res = CDbl(data(x, 1)) * 10 / 1000
            End If

            data(x, 1) = res

        Next
        Return data
    End Function

    ' Return total seconds
    Private Function getTotalSeconds(ByVal data As String(,), ByVal code As String) As Double
        ' Sums column 1 over rows whose Description matches exactly, so each gap is credited to
        ' the code of the later row: times 0, 500, 1300 with codes A, B, A give A 0 + 8 = 8 and B
        ' 5.
        Dim result As Double = 0
        For x As Integer = 0 To (data.Length / 5 - 1)
            If data(x, 4) = code Then
                result += CDbl(data(x, 1))
            End If
        Next

        Return result
    End Function

    ' Returns Flame Code Count.
    Private Function getFlameCodeCount(ByVal cn As OleDbConnection, ByVal code As String) As Integer
        Dim count As Integer = 0
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        cn.Open()
        ' OLE DB parameters are positional, so the ? placeholder takes the single added value
        ' whatever its name.
        cmd = New OleDbCommand("select ScriptTimeMS from FireData where Description=?", cn)
        cmd.Parameters.AddWithValue("@Description", code)
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            cn.Close()
            Return -1
        End Try

        ' The count is found by reading through every matching row.
        While dr.Read = True
            count += 1
        End While
        dr.Close()
        cn.Close()
        Return count
    End Function
End Class
