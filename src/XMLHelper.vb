Imports System.Text
Imports System.Xml
Imports System.Globalization

''' <summary>
''' Builds the XML requests MercuryPay sends through DsiPDCX and reads the XML replies back into a
''' flat list of element names and values.
''' </summary>
Friend Class XMLHelper

    ''' <summary>
    ''' Returns the request as text (call ToString), shaped as
    ''' &lt;TStream&gt;&lt;Admin|Transaction&gt;...&lt;/...&gt;&lt;/TStream&gt;. Each key becomes an
    ''' element holding its value; a value that is itself a dictionary becomes an element holding
    ''' those elements, for example Amount{Purchase} gives &lt;Amount&gt;&lt;Purchase&gt;10.00&lt;/Purchase&gt;&lt;/Amount&gt;.
    ''' </summary>
    Public Shared Function BuildXMLRequest(ByVal elements As Dictionary(Of String, Object), ByVal requestType As String) As StringBuilder
        Dim xml As New StringBuilder()
        Dim settings As New XmlWriterSettings()
        settings.OmitXmlDeclaration = True
        Using writer As XmlWriter = XmlWriter.Create(xml, settings)
            writer.WriteStartElement("TStream")
            writer.WriteStartElement(requestType)
            WriteElements(writer, elements)
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Using
        Return xml
    End Function

    Private Shared Sub WriteElements(ByVal writer As XmlWriter, ByVal elements As Dictionary(Of String, Object))
        For Each kvp As KeyValuePair(Of String, Object) In elements
            writer.WriteStartElement(kvp.Key)
            If TypeOf kvp.Value Is Dictionary(Of String, Object) Then
                WriteElements(writer, CType(kvp.Value, Dictionary(Of String, Object)))
            Else
                ' Numbers are written with a dot as the decimal sign whatever the PC's culture.
                writer.WriteString(Convert.ToString(kvp.Value, CultureInfo.InvariantCulture))
            End If
            writer.WriteEndElement()
        Next
    End Sub

    ''' <summary>
    ''' Every element without child elements gives one entry, its name and its text, whatever its
    ''' depth (CmdStatus, TextResponse, AcctNo, AuthCode, RefNo, RecordNo ...). A name met twice
    ''' keeps the later value.
    ''' </summary>
    Public Shared Function ParseXMLResponse(ByVal response As String) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        Dim doc As New XmlDocument()
        doc.LoadXml(response)
        For Each node As XmlNode In doc.GetElementsByTagName("*")
            Dim hasChildElement As Boolean = False
            For Each child As XmlNode In node.ChildNodes
                If child.NodeType = XmlNodeType.Element Then hasChildElement = True
            Next
            If Not hasChildElement Then
                values(node.Name) = node.InnerText
            End If
        Next
        Return values
    End Function

End Class
