Partial Friend Class Form60
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Word, started late-bound by ImgUnOpt9_Click, or by MailMerge after an earlier merge. MailMerge
    ''' runs in it and then hands it to the user; a Word never shown is quit when the form closes.
    ''' </summary>
    Private oApp As Object

    Private Sub Form60_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If oApp IsNot Nothing Then oApp.Quit(False)
        oApp = Nothing
    End Sub

    ''' <summary>
    ''' Word's label products, indexes 0 to 494, each "ID | name". ImgUnOpt9_Click fills it and
    ''' shows the names in ComboBox1; MailMerge passes the 10-character ID of the chosen name.
    ''' </summary>
    Private Array1(494) As String

    ''' <summary>
    ''' Builds a Word mail merge onto label sheets from MMD.txt, the tab-separated list Button17_Click
    ''' wrote. Each label holds the contact name and, when Address is ticked, the address lines.
    ''' The label is the one chosen in ComboBox1, or for Word before version 12 the one typed in
    ''' Text11. The merged labels are left open in Word.
    ''' </summary>
    Private Sub MailMerge()
        ' Word's WdMailMergeMainDocType.wdMailingLabels, WdMailMergeDestination.wdSendToNewDocument
        ' and WdPaperTray.wdPrinterManualFeed.
        Const wdMailingLabels As Integer = 1
        Const wdSendToNewDocument As Integer = 0
        Const wdPrinterManualFeed As Integer = 4
        Dim MyMergeDocument As Object
        Dim MyMailMerge As Object
        Dim MyMailMergeFields As Object
        Dim MyASI As Object
        Dim LabelIndex As Integer

        If oApp Is Nothing Then oApp = CreateObject("Word.Application")
        MyMergeDocument = oApp.Documents.Add
        MyMailMerge = MyMergeDocument.MailMerge
        MyMailMergeFields = MyMailMerge.Fields
        ' The field names must match the header row Button17_Click writes to MMD.txt.
        MyMailMergeFields.Add(oApp.Selection.Range, "Contact_Name")
        If ImgChk5.Visible = True Then
            oApp.Selection.TypeParagraph()
            MyMailMergeFields.Add(oApp.Selection.Range, "Address")
            oApp.Selection.TypeParagraph()
            MyMailMergeFields.Add(oApp.Selection.Range, "City")
            oApp.Selection.TypeText(", ")
            MyMailMergeFields.Add(oApp.Selection.Range, "State")
            oApp.Selection.TypeText(" ")
            MyMailMergeFields.Add(oApp.Selection.Range, "Postal_Code")
            oApp.Selection.TypeParagraph()
            MyMailMergeFields.Add(oApp.Selection.Range, "Country")
        End If
        MyMailMergeFields = Nothing
        ' The layout is kept as the AutoText entry "MyLabelLayout", which the label document
        ' created below uses for each label.
        MyASI = oApp.NormalTemplate.AutoTextEntries.Add("MyLabelLayout", MyMergeDocument.Content)
        MyMergeDocument.Content.Delete()
        MyMailMerge.MainDocumentType = wdMailingLabels
        MyMailMerge.OpenDataSource(Application.StartupPath & "\MMD.txt")
        If CDbl(oApp.Version) >= 12.0 Then
            For LabelIndex = 0 To 494
                ' ComboBox1 shows each entry without its first 13 characters, "ID | ".
                If Trim(ComboBox1.Text) = Trim(Microsoft.VisualBasic.Right(Array1(LabelIndex), Len(Array1(LabelIndex)) - 13)) Then
                    oApp.MailingLabel.CreateNewDocumentByID(Trim(Microsoft.VisualBasic.Left(Array1(LabelIndex), 10)), "", "MyLabelLayout")
                    Exit For
                End If
            Next LabelIndex
        Else
            oApp.MailingLabel.CreateNewDocument(Trim(Text11.Text), "", "MyLabelLayout", , wdPrinterManualFeed)
        End If
        MyMailMerge.Destination = wdSendToNewDocument
        MyMailMerge.Execute()
        ' The temporary AutoText entry is removed and the Normal template marked unchanged, so
        ' Word does not ask to save it.
        MyASI.Delete()
        MyMailMerge = Nothing
        MyMergeDocument.Close(False)
        oApp.Visible = True
        oApp.NormalTemplate.Saved = True
        ' The shown Word now belongs to the user, so the next merge starts its own.
        oApp = Nothing
    End Sub

End Class
