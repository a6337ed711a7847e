' Stand-in for the Microsoft.Office.Interop.Word members that PrinoTo calls. Microsoft Word cannot
' run here: a document keeps the text typed into it and its tables with their cell texts at the
' positions they were added, and SaveAs writes that text to the file, one line a paragraph and one
' line a table row with its cells separated by tabs. CreateObject("Word.Application") finds the
' Application class by its ProgId.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphRight = 2
    End Enum

    Public Enum WdColor
        wdColorBlack = 0
        wdColorRed = 255
        wdColorGray25 = 12632256
    End Enum

    <ComVisible(True), ProgId("Word.Application")> _
    Public Class Application
        Private ReadOnly pDocuments As New Documents
        Private ReadOnly pSelection As New Selection(Me)

        Public ReadOnly Property Documents() As Documents
            Get
                Return pDocuments
            End Get
        End Property

        ' Typing goes to the end of the active document.
        Public ReadOnly Property Selection() As Selection
            Get
                Return pSelection
            End Get
        End Property

        Public ReadOnly Property ActiveDocument() As Document
            Get
                Return pDocuments.Active
            End Get
        End Property

        ''' <summary>
        ''' In this stub the value is only stored; in Word it shows or hides the application window.
        ''' </summary>
        Public Property Visible() As Boolean

        ''' <summary>
        ''' This does nothing in the stub, whereas Word's Quit closes the application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Documents
        Friend Active As Document

        Public Function Add() As Document
            Active = New Document
            Return Active
        End Function
    End Class

    Public Class Document
        Friend ReadOnly Content As New System.Text.StringBuilder
        Private ReadOnly pTables As New Tables(Me)

        ' Without positions the range is the whole document.
        Public Function Range(Optional ByVal Start As Integer = 0, Optional ByVal [End] As Integer = -1) As Range
            If [End] < 0 Then [End] = Content.Length
            Return New Range(Me, Math.Min(Start, Content.Length), Math.Min([End], Content.Length))
        End Function

        Public ReadOnly Property Tables() As Tables
            Get
                Return pTables
            End Get
        End Property

        ''' <summary>
        ''' This writes plain text lines whatever the file name, whereas Word's SaveAs writes a
        ''' document in Word's own format.
        ''' </summary>
        Public Sub SaveAs(ByVal FileName As Object)
            Dim lines As New Collections.Generic.List(Of String)
            Dim from As Integer = 0
            For Each table As Table In pTables.Added
                lines.AddRange(Paragraphs(from, table.Position))
                lines.AddRange(table.Rows())
                from = table.Position
            Next
            lines.AddRange(Paragraphs(from, Content.Length))
            IO.File.WriteAllLines(CStr(FileName), lines)
        End Sub

        ''' <summary>
        ''' This has an empty body: the document stays in memory, whereas Word's Close closes it.
        ''' </summary>
        Public Sub Close()
        End Sub

        ' The paragraphs of the text between two positions; a paragraph mark ends a line.
        Private Function Paragraphs(ByVal fromPos As Integer, ByVal toPos As Integer) As String()
            If toPos <= fromPos Then Return New String() {}
            Dim part As String = Content.ToString(fromPos, toPos - fromPos)
            If part.EndsWith(vbCr) Then part = part.Substring(0, part.Length - 1)
            Return part.Split(CChar(vbCr))
        End Function
    End Class

    Public Class Selection
        Private ReadOnly Owner As Application

        Friend Sub New(ByVal owner As Application)
            Me.Owner = owner
        End Sub

        ''' <summary>
        ''' These font and paragraph settings are kept but never reach the saved file, unlike Word,
        ''' where they format the text typed next.
        ''' </summary>
        Public Property Font() As New Font
        Public Property ParagraphFormat() As New ParagraphFormat

        Public Sub TypeText(ByVal Text As String)
            Owner.ActiveDocument.Content.Append(Text)
        End Sub

        Public Sub TypeParagraph()
            Owner.ActiveDocument.Content.Append(vbCr)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly Owner As Document
        Friend ReadOnly Start As Integer
        Private ReadOnly [End] As Integer

        Friend Sub New(ByVal owner As Document, ByVal start As Integer, ByVal [end] As Integer)
            Me.Owner = owner
            Me.Start = start
            Me.End = [end]
        End Sub

        ' The text of a table cell.
        Public Property Text() As String = ""
        Public Property Font() As New Font
        Public Property ParagraphFormat() As New ParagraphFormat

        Public Sub Delete()
            If Owner IsNot Nothing Then Owner.Content.Remove(Start, [End] - Start)
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly Owner As Document
        Friend ReadOnly Added As New Collections.Generic.List(Of Table)

        Friend Sub New(ByVal owner As Document)
            Me.Owner = owner
        End Sub

        ' Tables are kept in the order of their positions in the text.
        Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer) As Table
            Dim table As New Table(Range.Start, NumRows, NumColumns)
            Dim index As Integer = Added.FindLastIndex(Function(t) t.Position <= Range.Start) + 1
            Added.Insert(index, table)
            Return table
        End Function
    End Class

    Public Class Table
        Friend ReadOnly Position As Integer
        Private ReadOnly Cells(,) As Cell

        Friend Sub New(ByVal position As Integer, ByVal rows As Integer, ByVal columns As Integer)
            Me.Position = position
            ReDim Cells(rows - 1, columns - 1)
            For r As Integer = 0 To rows - 1
                For c As Integer = 0 To columns - 1
                    Cells(r, c) = New Cell
                Next
            Next
        End Sub

        ' Rows and columns count from 1; one outside the table is an error, as in Word.
        Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
            If Row < 1 Or Row > Cells.GetLength(0) Or Column < 1 Or Column > Cells.GetLength(1) Then
                Throw New COMException("The requested member of the collection does not exist.")
            End If
            Return Cells(Row - 1, Column - 1)
        End Function

        Friend Function Rows() As String()
            Dim result(Cells.GetLength(0) - 1) As String
            For r As Integer = 0 To Cells.GetLength(0) - 1
                Dim texts(Cells.GetLength(1) - 1) As String
                For c As Integer = 0 To Cells.GetLength(1) - 1
                    texts(c) = Cells(r, c).Range.Text
                Next
                result(r) = String.Join(vbTab, texts)
            Next
            Return result
        End Function
    End Class

    Public Class Cell
        Public ReadOnly Property Range() As New Range(Nothing, 0, 0)
        Public ReadOnly Property Shading() As New Shading
    End Class

    Public Class Shading
        Public Property BackgroundPatternColor() As WdColor
    End Class

    Public Class Font
        Public Property Name() As String
        Public Property Size() As Single
        Public Property Color() As WdColor
    End Class

    Public Class ParagraphFormat
        Public Property Alignment() As WdParagraphAlignment
    End Class

End Namespace
