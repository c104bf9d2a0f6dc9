' Stand-in for Microsoft.XmlDiffPatch, which is not to be had here. Only what the program calls: XmlDiff with its
' options and Compare(reader, reader, writer), True when both documents are equal. Where they differ, the writer gets
' a small diff document: for each element that differs, an element of the same local name whose Name attribute says
' what differs (the name of a changed attribute, or the element's own name when it was added, removed or its text
' changed). The writer is flushed.
Imports System.Xml
Imports System.Xml.Linq

Namespace Microsoft.XmlDiffPatch

    <Flags()>
    Public Enum XmlDiffOptions
        None = 0
        IgnoreChildOrder = 1
        IgnoreComments = 2
        IgnorePI = 4
        IgnoreWhitespace = 8
        IgnoreNamespaces = 16
        IgnorePrefixes = 32
        IgnoreXmlDecl = 64
        IgnoreDtd = 128
    End Enum

    Public Class XmlDiff

        Private ReadOnly _options As XmlDiffOptions

        Public Sub New(options As XmlDiffOptions)
            _options = options
        End Sub

        Public Function Compare(sourceReader As XmlReader, changedReader As XmlReader, diffgramWriter As XmlWriter) As Boolean
            Dim loadOptions As LoadOptions = If(_options.HasFlag(XmlDiffOptions.IgnoreWhitespace), LoadOptions.None, LoadOptions.PreserveWhitespace)
            Dim source As XDocument = XDocument.Load(sourceReader, loadOptions)
            Dim changed As XDocument = XDocument.Load(changedReader, loadOptions)
            Dim diff As New XElement("xmldiff")
            CompareElements(source.Root, changed.Root, diff)
            diff.WriteTo(diffgramWriter)
            diffgramWriter.Flush()
            Return Not diff.HasElements
        End Function

        Private Function ElementName(element As XElement) As String
            Return If(_options.HasFlag(XmlDiffOptions.IgnoreNamespaces), element.Name.LocalName, element.Name.ToString())
        End Function

        Private Sub CompareElements(source As XElement, changed As XElement, diff As XElement)
            If source Is Nothing OrElse changed Is Nothing OrElse ElementName(source) <> ElementName(changed) Then
                For Each element As XElement In {source, changed}
                    If element IsNot Nothing Then diff.Add(New XElement(element.Name.LocalName, New XAttribute("Name", element.Name.LocalName)))
                Next
                Return
            End If
            Dim attributeNames As New HashSet(Of String)
            For Each attribute As XAttribute In source.Attributes().Concat(changed.Attributes())
                If Not attribute.IsNamespaceDeclaration Then attributeNames.Add(attribute.Name.LocalName)
            Next
            For Each attributeName As String In attributeNames
                Dim a As XAttribute = source.Attributes().FirstOrDefault(Function(x) x.Name.LocalName = attributeName)
                Dim b As XAttribute = changed.Attributes().FirstOrDefault(Function(x) x.Name.LocalName = attributeName)
                If a Is Nothing OrElse b Is Nothing OrElse a.Value <> b.Value Then
                    diff.Add(New XElement(source.Name.LocalName, New XAttribute("Name", attributeName)))
                End If
            Next
            Dim sourceChildren As List(Of XElement) = source.Elements().ToList()
            Dim changedChildren As List(Of XElement) = changed.Elements().ToList()
            If Not sourceChildren.Any() AndAlso Not changedChildren.Any() AndAlso source.Value <> changed.Value Then
                diff.Add(New XElement(source.Name.LocalName, New XAttribute("Name", source.Name.LocalName)))
            End If
            For i As Integer = 0 To Math.Max(sourceChildren.Count, changedChildren.Count) - 1
                CompareElements(If(i < sourceChildren.Count, sourceChildren(i), Nothing), If(i < changedChildren.Count, changedChildren(i), Nothing), diff)
            Next
        End Sub

    End Class

End Namespace
