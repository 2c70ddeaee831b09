' Stand-in for Word (Microsoft.Office.Interop.Word), reached through CreateObject("Word.Application"):
' documents that keep the typed text and merge fields, a mail merge onto labels from a tab-separated data file,
' and, when Word is made visible, each open document written as text (Document1.txt, ...) beside the
' program.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphRight = 2
    End Enum

    Public Enum WdMailMergeMainDocType
        wdMailingLabels = 1
    End Enum

    Public Enum WdMailMergeDestination
        wdSendToNewDocument = 0
    End Enum

    Public Enum WdPaperTray
        wdPrinterManualFeed = 4
    End Enum

    <ProgId("Word.Application")>
    Public Class Application
        Private isVisible As Boolean
        Private documentCount As Integer
        Friend ActiveDocument As Document
        Public ReadOnly Documents As New Documents(Me)
        Public ReadOnly NormalTemplate As New Template
        Public ReadOnly MailingLabel As New MailingLabel(Me)

        Public ReadOnly Property Version As String
            Get
                ' Fixed here; Word reports the version that is installed.
                Return "16.0"
            End Get
        End Property

        ' Showing Word writes every open document out.
        Public Property Visible As Boolean
            Get
                Return isVisible
            End Get
            Set(ByVal value As Boolean)
                isVisible = value
                If value Then
                    For Each doc As Document In Documents.Items
                        doc.Save()
                    Next
                End If
            End Set
        End Property

        ' The insertion point of the active document.
        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property

        ' Quitting closes every open document without writing it.
        Public Sub Quit(Optional ByVal SaveChanges As Object = Nothing)
            ' SaveChanges is ignored; Word saves, discards or prompts according to it.
            Documents.Items.Clear()
            ActiveDocument = Nothing
        End Sub

        Friend Function NewDocument() As Document
            documentCount += 1
            Dim doc As New Document(Me, "Document" & documentCount)
            Documents.Items.Add(doc)
            ActiveDocument = doc
            Return doc
        End Function
    End Class

    Public Class Documents
        Private ReadOnly app As Application
        Friend ReadOnly Items As New List(Of Document)

        Friend Sub New(ByVal owner As Application)
            app = owner
        End Sub

        Public Function Add() As Document
            Return app.NewDocument()
        End Function
    End Class

    ' Formatting of typed text: the Selection's current font, copied into each piece typed.
    Public Class Font
        ''' <summary>
        ''' Fixed starting font; in Word the selection's font follows the text and styles where the
        ''' selection stands.
        ''' </summary>
        Public Name As String = "Times New Roman"
        Public Size As Single = 12
        Public Color As Integer
        Public Bold As Boolean
        Public Italic As Boolean
        Public Underline As Boolean
        Public StrikeThrough As Boolean

        Friend Function Copy() As Font
            Return DirectCast(MemberwiseClone(), Font)
        End Function
    End Class

    ' A merge field (FieldName) or plain text, with its font.
    Friend Class Piece
        Friend FieldName As String
        Friend Text As String
        Friend Font As Font
    End Class

    Friend Class Paragraph
        Friend Alignment As WdParagraphAlignment
        Friend ReadOnly Pieces As New List(Of Piece)

        ' Merge fields show as «Name», or as the record's value when one is given.
        Friend Function Render(Optional ByVal record As Dictionary(Of String, String) = Nothing) As String
            Dim line As String = ""
            For Each piece As Piece In Pieces
                If piece.FieldName Is Nothing Then
                    line &= piece.Text
                ElseIf record Is Nothing Then
                    line &= "«" & piece.FieldName & "»"
                ElseIf record.ContainsKey(piece.FieldName) Then
                    line &= record(piece.FieldName)
                End If
            Next
            Return line
        End Function
    End Class

    Public Class Document
        Private ReadOnly app As Application
        Friend ReadOnly Name As String
        Friend ReadOnly Paragraphs As New List(Of Paragraph) From {New Paragraph}
        Friend ReadOnly Selection As Selection
        Public ReadOnly MailMerge As MailMerge

        Friend Sub New(ByVal owner As Application, ByVal docName As String)
            app = owner
            Name = docName
            Selection = New Selection(Me)
            MailMerge = New MailMerge(Me)
        End Sub

        Friend ReadOnly Property Application As Application
            Get
                Return app
            End Get
        End Property

        Public ReadOnly Property Content As Range
            Get
                Return New Range(Me)
            End Get
        End Property

        Friend ReadOnly Property Current As Paragraph
            Get
                Return Paragraphs(Paragraphs.Count - 1)
            End Get
        End Property

        ' Closed without writing anything; the last document left becomes the active one.
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            app.Documents.Items.Remove(Me)
            If app.ActiveDocument Is Me Then app.ActiveDocument = app.Documents.Items.LastOrDefault()
        End Sub

        Friend Sub Save()
            File.WriteAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name & ".txt"), Paragraphs.Select(Function(p) p.Render()))
        End Sub
    End Class

    Public Class Range
        Friend ReadOnly Document As Document

        Friend Sub New(ByVal owner As Document)
            Document = owner
        End Sub

        ' Deleting the whole content leaves one empty paragraph.
        Public Sub Delete()
            Document.Paragraphs.Clear()
            Document.Paragraphs.Add(New Paragraph)
        End Sub
    End Class

    Public Class Selection
        Private ReadOnly doc As Document
        Public ReadOnly Font As New Font
        Public ReadOnly ParagraphFormat As ParagraphFormat

        Friend Sub New(ByVal owner As Document)
            doc = owner
            ParagraphFormat = New ParagraphFormat(owner)
        End Sub

        Public ReadOnly Property Range As Range
            Get
                ' This range always covers the whole document, so Delete through it clears
                ' everything; in Word it covers only what is selected.
                Return New Range(doc)
            End Get
        End Property

        ' Text at the insertion point, in the Selection's current font.
        Public Sub TypeText(ByVal Text As String)
            ' Text always goes to the end of the last paragraph; Word types at the selection and
            ' replaces any selected text.
            Dim piece As New Piece
            piece.Text = Text
            piece.Font = Font.Copy()
            doc.Current.Pieces.Add(piece)
        End Sub

        ' A new paragraph with the alignment of the one before.
        Public Sub TypeParagraph()
            Dim paragraph As New Paragraph
            paragraph.Alignment = doc.Current.Alignment
            doc.Paragraphs.Add(paragraph)
        End Sub
    End Class

    Public Class ParagraphFormat
        Private ReadOnly doc As Document

        Friend Sub New(ByVal owner As Document)
            doc = owner
        End Sub

        Public Property Alignment As WdParagraphAlignment
            Get
                Return doc.Current.Alignment
            End Get
            Set(ByVal value As WdParagraphAlignment)
                doc.Current.Alignment = value
            End Set
        End Property
    End Class

    Public Class MailMergeFields
        ' Inserts a merge field at the insertion point, in the Selection's current font.
        Public Sub Add(ByVal Range As Range, ByVal Name As String)
            ' The range only picks the document: the field goes to the end of its last paragraph,
            ' not in place of the range as in Word.
            Dim field As New Piece
            field.FieldName = Name
            field.Font = Range.Document.Selection.Font.Copy()
            Range.Document.Current.Pieces.Add(field)
        End Sub
    End Class

    Public Class MailMerge
        Private ReadOnly doc As Document
        Public ReadOnly Fields As New MailMergeFields
        Public MainDocumentType As WdMailMergeMainDocType
        Public Destination As WdMailMergeDestination
        Private dataSource As String = ""
        Private ReadOnly records As New List(Of Dictionary(Of String, String))
        Friend LabelName As String = ""
        Friend Layout As List(Of Paragraph)

        Friend Sub New(ByVal owner As Document)
            doc = owner
        End Sub

        ' A tab-separated text file: the first line names the fields, each further line is a record.
        Public Sub OpenDataSource(ByVal Name As String)
            dataSource = Name
            records.Clear()
            Dim lines() As String = File.ReadAllLines(Name)
            If lines.Length = 0 Then Return
            Dim header() As String = lines(0).Split(ControlChars.Tab)
            For i As Integer = 1 To lines.Length - 1
                If lines(i) = "" Then Continue For
                Dim values() As String = lines(i).Split(ControlChars.Tab)
                Dim record As New Dictionary(Of String, String)
                For f As Integer = 0 To header.Length - 1
                    record(header(f)) = If(f < values.Length, values(f), "")
                Next
                records.Add(record)
            Next
        End Sub

        ' Merges every record into a new document: one label per record, each made of the label
        ' layout (or the document's own paragraphs) with the fields replaced, labels split by a blank line.
        Public Sub Execute()
            Dim source As List(Of Paragraph) = If(Layout, doc.Paragraphs)
            ' Destination and MainDocumentType are not read; the result always goes to a new
            ' document.
            Dim result As Document = doc.Application.NewDocument()
            result.Paragraphs.Clear()
            ' This summary line is the stub's own and is not found in Word's merged document.
            result.Paragraphs.Add(TextParagraph("Labels " & LabelName & " merged from " & Path.GetFileName(dataSource) & ": " & records.Count & " records"))
            For Each record As Dictionary(Of String, String) In records
                result.Paragraphs.Add(TextParagraph(""))
                For Each paragraph As Paragraph In source
                    Dim merged As Paragraph = TextParagraph(paragraph.Render(record))
                    merged.Alignment = paragraph.Alignment
                    result.Paragraphs.Add(merged)
                Next
            Next
        End Sub

        Private Shared Function TextParagraph(ByVal text As String) As Paragraph
            Dim paragraph As New Paragraph
            Dim piece As New Piece
            piece.Text = text
            paragraph.Pieces.Add(piece)
            Return paragraph
        End Function
    End Class

    Public Class Template
        Public ReadOnly AutoTextEntries As New AutoTextEntries
        Public Saved As Boolean
    End Class

    Public Class AutoTextEntries
        Friend ReadOnly Items As New List(Of AutoTextEntry)

        ' Stores the paragraphs of the range under that name.
        Public Function Add(ByVal Name As String, ByVal Range As Range) As AutoTextEntry
            ' Takes all of the document's paragraphs whatever the range covers, and shares the
            ' Paragraph objects, so later typing into them shows in the entry; Word stores its own
            ' copy of the range.
            Dim entry As New AutoTextEntry(Me, Name, New List(Of Paragraph)(Range.Document.Paragraphs))
            Items.Add(entry)
            Return entry
        End Function
    End Class

    Public Class AutoTextEntry
        Private ReadOnly owner As AutoTextEntries
        Friend ReadOnly Name As String
        Friend ReadOnly Paragraphs As List(Of Paragraph)

        Friend Sub New(ByVal entries As AutoTextEntries, ByVal entryName As String, ByVal content As List(Of Paragraph))
            owner = entries
            Name = entryName
            Paragraphs = content
        End Sub

        Public Sub Delete()
            owner.Items.Remove(Me)
        End Sub
    End Class

    ' Label sheets: in a mail-merge main document, the label chosen and the AutoText entry laid out
    ' on each label are kept for MailMerge.Execute.
    Public Class MailingLabel
        Private ReadOnly app As Application

        Friend Sub New(ByVal owner As Application)
            app = owner
        End Sub

        Public Function CreateNewDocument(Optional ByVal Name As Object = Nothing, Optional ByVal Address As Object = Nothing, Optional ByVal AutoText As Object = Nothing,
                                          Optional ByVal ExtractAddress As Object = Nothing, Optional ByVal LaserTray As Object = Nothing) As Document
            Return SetUpLabels(CStr(Name), CStr(AutoText))
        End Function

        Public Function CreateNewDocumentByID(Optional ByVal LabelID As Object = Nothing, Optional ByVal Address As Object = Nothing, Optional ByVal AutoText As Object = Nothing,
                                              Optional ByVal ExtractAddress As Object = Nothing, Optional ByVal LaserTray As Object = Nothing,
                                              Optional ByVal PrintEPostageLabel As Object = Nothing, Optional ByVal Vertical As Object = Nothing) As Document
            Return SetUpLabels(CStr(LabelID), CStr(AutoText))
        End Function

        Private Function SetUpLabels(ByVal label As String, ByVal autoTextName As String) As Document
            ' No new document is made: the active one is returned with the label and layout noted
            ' on its MailMerge, where Word opens a new label document; the address, tray and other
            ' arguments are ignored.
            Dim doc As Document = app.ActiveDocument
            Dim entry As AutoTextEntry = app.NormalTemplate.AutoTextEntries.Items.Find(Function(a) a.Name = autoTextName)
            doc.MailMerge.LabelName = label
            If entry IsNot Nothing Then doc.MailMerge.Layout = entry.Paragraphs
            Return doc
        End Function
    End Class

End Namespace
