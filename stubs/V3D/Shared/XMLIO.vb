' Working replacement for the engine's XML helpers (Rentelin.Shared.XMLIO and IXML): nodes and
' attributes of a System.Xml document, values written and read as text in MyCulture.
Imports System.Globalization
Imports System.Xml

Namespace Rentelin.Shared

    ' An object that writes itself into an XML node and reads itself back.
    Partial Public Interface IXML
        Sub ToXML(n As XmlNode)
        Sub FromXML(n As XmlNode)
    End Interface

    Partial Public Class XMLIO

        ' The culture numbers are written and read in (invariant unless an importer sets another).
        Public Shared Property MyCulture As CultureInfo = CultureInfo.InvariantCulture

        ' Starts an empty document: an XML declaration and the root element, which is handed back.
        Public Shared Function CreateFirstNode(doc As XmlDocument, name As String) As XmlNode
            doc.RemoveAll()
            doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            Return doc.AppendChild(doc.CreateElement(name))
        End Function

        ' Appends a new child element and hands it back.
        Public Shared Function AddNode(parent As XmlNode, name As String) As XmlNode
            Dim doc As XmlDocument = If(TryCast(parent, XmlDocument), parent.OwnerDocument)
            Return parent.AppendChild(doc.CreateElement(name))
        End Function

        ' The first child element of that name, or Nothing.
        Public Shared Function GetNode(parent As XmlNode, name As String) As XmlNode
            If parent Is Nothing Then Return Nothing
            For Each child As XmlNode In parent.ChildNodes
                If child.NodeType = XmlNodeType.Element AndAlso child.Name = name Then Return child
            Next
            Return Nothing
        End Function

        ' Writes the value as an attribute (the fourth argument is accepted and not needed).
        Public Shared Sub AddAttribute(n As XmlNode, name As String, value As Object, Optional unused As Object = Nothing)
            Dim element = TryCast(n, XmlElement)
            If element Is Nothing Then Return
            element.SetAttribute(name, ValueToText(value))
        End Sub

        Public Shared Sub ChangeAttribute(n As XmlNode, name As String, value As Object)
            AddAttribute(n, name, value)
        End Sub

        ' Reads an attribute into value, converted to the type value already has; a missing
        ' attribute leaves value unchanged.
        Public Shared Sub GetAttribute(n As XmlNode, name As String, ByRef value As Object)
            If n Is Nothing OrElse n.Attributes Is Nothing Then Return
            Dim a As XmlAttribute = n.Attributes(name)
            If a Is Nothing Then Return
            value = TextToValue(a.Value, value)
        End Sub

        ' Reads the text of a child element into value; a missing child leaves value unchanged.
        Public Shared Sub GetNodeValue(n As XmlNode, name As String, ByRef value As String)
            Dim child = GetNode(n, name)
            If child IsNot Nothing Then value = child.InnerText
        End Sub

        Friend Shared Function ValueToText(value As Object) As String
            If value Is Nothing Then Return ""
            If TypeOf value Is Color Then Return CType(value, Color).ToArgb.ToString(MyCulture)
            If TypeOf value Is Date Then Return CType(value, Date).ToString("o", CultureInfo.InvariantCulture)
            If TypeOf value Is IFormattable AndAlso Not TypeOf value Is [Enum] Then
                Return CType(value, IFormattable).ToString(Nothing, MyCulture)
            End If
            Return value.ToString
        End Function

        ' Converts text to the type of current (text stays text when current is Nothing); text
        ' that does not convert leaves current unchanged.
        Friend Shared Function TextToValue(text As String, current As Object) As Object
            If current Is Nothing OrElse TypeOf current Is String Then Return text
            Dim t As Type = current.GetType
            Try
                If t.IsEnum Then Return [Enum].Parse(t, text, True)
                If t Is GetType(Color) Then Return Color.FromArgb(Integer.Parse(text, MyCulture))
                If t Is GetType(Guid) Then Return New Guid(text)
                If t Is GetType(Boolean) Then Return text = "1" OrElse String.Equals(text, "True", StringComparison.OrdinalIgnoreCase)
                If t Is GetType(Date) Then Return Date.Parse(text, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
                Return Convert.ChangeType(text, t, MyCulture)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is InvalidCastException
                Return current
            End Try
        End Function

    End Class

End Namespace
