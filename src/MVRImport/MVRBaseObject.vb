' Reads MVR scene XML into plain objects, each filling its public fields from one node through
' FromXML with the XMLIO helpers for attributes and child element values. TMVRBaseObject reads the
' name, uuid and Matrix shared by scene entries, and TMVRSceneObject and TMVRFixture call it first
' and then read their own elements. TSymDef and TSymbol read symbol definitions and symbol
' references, collecting Geometry3D file names and nested Symbol entries into lists.
Imports System.Xml
Imports Rentelin.Shared

Namespace MVRImport
    ''' <summary>
    ''' String fields start as "", so they stay "" unless XMLIO assigns a value from the node.
    ''' </summary>
    Public Class TMVRBaseObject
        Implements IXML
        Public name As String = ""
        Public uuid As String = ""
        ''' <summary>
        ''' Kept as the raw text of the Matrix element and not parsed here.
        ''' </summary>
        Public matrix As String = ""
        Public layer_name As String = ""
        ''' <summary>
        ''' Set only by the constructor, so every subclass must pass the importer on through
        ''' MyBase.New.
        ''' </summary>
        Public MyImporter As TMVRImporter
        Public Sub New(Import As TMVRImporter)
            MyImporter = Import
        End Sub

        Public Overridable Sub ToXML(n As XmlNode) Implements IXML.ToXML
            Throw New NotImplementedException()
        End Sub

        ''' <summary>
        ''' Overrides call this first, so the shared fields are filled before the subclass reads its
        ''' own elements.
        ''' </summary>
        Public Overridable Sub FromXML(n As XmlNode) Implements IXML.fromXML
            XMLIO.GetAttribute(n, "name", name)
            XMLIO.GetAttribute(n, "uuid", uuid)
            XMLIO.GetNodeValue(n, "Matrix", matrix)
        End Sub
    End Class

    ''' <summary>
    ''' Adds no fields and reads only what the base FromXML reads.
    ''' </summary>
    Public Class TMVRFocusPoint
        Inherits TMVRBaseObject
        Public Sub New(Import As TMVRImporter)
            MyBase.New(Import)
        End Sub

    End Class

    ''' <summary>
    ''' Unlike the other classes, name and uuid start as Nothing. The lists are created once per
    ''' instance and FromXML only appends, so reading twice into the same instance duplicates
    ''' entries.
    ''' </summary>
    Public Class TSymDef
        Implements IXML
        Public name As String
        Public uuid As String
        Public GeometryFiles As List(Of String) = New List(Of String)
        Public Symbols As List(Of TSymbol) = New List(Of TSymbol)
        Public Sub ToXML(n As XmlNode) Implements IXML.ToXML
            Throw New NotImplementedException()
        End Sub
        Public Sub FromXML(n As XmlNode) Implements IXML.fromXML
            XMLIO.GetAttribute(n, "name", name)
            XMLIO.GetAttribute(n, "uuid", uuid)
            ' Children are looked for under ChildList, and without it both lists stay empty.
            Dim cl As XmlNode = XMLIO.GetNode(n, "ChildList")
            If Not cl Is Nothing Then
                For Each c As XmlNode In cl.ChildNodes
                    If c.Name = "Geometry3D" Then
                        Dim gf As String = ""
                        XMLIO.GetAttribute(c, "fileName", gf)
                        ' A Geometry3D element with no fileName, or an empty one, is skipped
                        ' rather than stored as "".
                        If Not String.IsNullOrEmpty(gf) Then
                            GeometryFiles.Add(gf)
                        End If
                    End If
                    ' Each nested Symbol becomes a TSymbol, and children with any other name are
                    ' ignored.
                    If c.Name = "Symbol" Then
                        Dim s As New TSymbol
                        s.FromXML(c)
                        Symbols.Add(s)
                    End If
                Next
            End If
        End Sub
    End Class

    Public Class TSymbol
        Implements IXML
        Public symdef As String = ""
        Public uuid As String = ""
        Public matrix As String = ""
        Public Sub ToXML(n As XmlNode) Implements IXML.ToXML
            Throw New NotImplementedException()
        End Sub
        Public Sub FromXML(n As XmlNode) Implements IXML.fromXML
            XMLIO.GetAttribute(n, "symdef", symdef)
            XMLIO.GetAttribute(n, "uuid", uuid)
            XMLIO.GetNodeValue(n, "Matrix", matrix)
        End Sub
    End Class

    ''' <summary>
    ''' Same collection logic as TSymDef, but the children sit under a Geometries element instead of
    ''' ChildList.
    ''' </summary>
    Public Class TMVRSceneObject
        Inherits TMVRBaseObject
        Public GeometryFiles As List(Of String) = New List(Of String)
        Public Symbols As List(Of TSymbol) = New List(Of TSymbol)
        Public Sub New(Import As TMVRImporter)
            MyBase.New(Import)
        End Sub
        Public Overrides Sub FromXML(n As XmlNode)
            MyBase.fromXML(n)
            Dim cl As XmlNode = XMLIO.GetNode(n, "Geometries")
            If Not cl Is Nothing Then
                For Each c As XmlNode In cl.ChildNodes
                    If c.Name = "Geometry3D" Then
                        Dim gf As String = ""
                        XMLIO.GetAttribute(c, "fileName", gf)
                        If Not String.IsNullOrEmpty(gf) Then
                            GeometryFiles.Add(gf)
                        End If
                    End If
                    If c.Name = "Symbol" Then
                        Dim s As New TSymbol
                        s.FromXML(c)
                        Symbols.Add(s)
                    End If
                Next
            End If
        End Sub
    End Class

    Public Class TMVRFixture
        Inherits TMVRBaseObject
        Public GDTFspec As String = ""
        Public GDTFMode As String = ""
        Public FixtureID As String = ""
        Public UnitNumber As String = ""
        Public Addresses As List(Of MVRAddress) = New List(Of MVRAddress)
        Public Focus As String = ""

        Public Sub New(Import As TMVRImporter)
            MyBase.New(Import)
        End Sub

        ''' <summary>
        ''' Joins spec and mode with ";", so "Spot.gdtf" and "Mode 1" give "Spot.gdtf;Mode 1" and
        ''' two fixtures sharing both get the same key. When both are empty the key is ";".
        ''' </summary>
        Public Function GetKey() As String
            Return GDTFspec + ";" + GDTFMode
        End Function

        Public Overrides Sub FromXML(n As XmlNode)
            MyBase.fromXML(n)
            XMLIO.GetNodeValue(n, "GDTFSpec", GDTFspec)
            XMLIO.GetNodeValue(n, "GDTFMode", GDTFMode)
            XMLIO.GetNodeValue(n, "FixtureID", FixtureID)
            XMLIO.GetNodeValue(n, "UnitNumber", UnitNumber)
            XMLIO.GetNodeValue(n, "Focus", Focus)
            Dim cl As XmlNode = XMLIO.GetNode(n, "Addresses")
            If Not cl Is Nothing Then
                ' Every child node becomes one MVRAddress, without checking its element name.
                For Each c As XmlNode In cl.ChildNodes
                    Dim b As String = ""
                    Dim a As String = ""
                    XMLIO.GetAttribute(c, "break", b)
                    ' The address is kept as the element's whole text and is not converted to a
                    ' number.
                    a = c.InnerText
                    Dim ma As New MVRAddress
                    ma.Break = b
                    ma.Address = a
                    Addresses.Add(ma)
                Next
            End If
        End Sub
    End Class

End Namespace
