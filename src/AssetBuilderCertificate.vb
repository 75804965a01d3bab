Imports Rentelin.V3D
Imports System.IO
Imports Ionic.Zip
Imports Rentelin.Shared.XMLIO
Imports System.Xml

Public Class AssetBuilderCertificate
    Implements Rentelin.Shared.IXML

    Public Property GUID As String
    Public Property DB_ConnectionString As String = ""
    ''' <summary>
    ''' User is not written by ToXML, so it never reaches the file.
    ''' </summary>
    Public User As TUser = Nothing

    Public Sub ToXML(n As XmlNode) Implements Rentelin.Shared.IXML.ToXML
        AddAttribute(n, "GUID", GUID)
        AddAttribute(n, "DB_ConnectionString", DB_ConnectionString)
    End Sub

    Public Sub FromXML(n As XmlNode) Implements Rentelin.Shared.IXML.FromXML
        GetAttribute(n, "GUID", GUID)
        GetAttribute(n, "DB_ConnectionString", DB_ConnectionString)
    End Sub

    ''' <summary>
    ''' If Cert.xml is missing, nothing is loaded and the current values stay. The entry name is
    ''' compared case-sensitively.
    ''' </summary>
    Public Sub FromFile(AFilename As String)

        Dim Z As ZipFile = New ZipFile(AFilename)
        Try
        Z.Password = "ZIP_PASSWORD_PLACEHOLDER"
        Dim e As ZipEntry = Nothing
        For Each ZE As ZipEntry In Z.Entries
            If (ZE.FileName = "Cert.xml") Then
                e = ZE
                Exit For
            End If
        Next

        If (e IsNot Nothing) Then
            e.Password = "ZIP_PASSWORD_PLACEHOLDER"
            Dim ms As New MemoryStream
            e.Extract(ms)
            ' Extract leaves the stream at its end, and Load would read nothing without this
            ' rewind.
            ms.Seek(0, SeekOrigin.Begin)

            Dim x As New XmlDocument
            x.Load(ms)
            ' The node layout must match what ToFile writes: AssetBuilderCertificate, then
            ' Login.
            Dim nn = GetNode(GetNode(x, "AssetBuilderCertificate"), "Login")
            Me.FromXML(nn)


            ms.Close()
            ms.Dispose()
            ms = Nothing
            Z.Dispose()
            Z = Nothing

        End If
        Finally
            If (Z IsNot Nothing) Then Z.Dispose()
        End Try
    End Sub

    Public Sub ToFile(AFilename As String)
        Dim doc As XmlDocument = New XmlDocument()
        Dim n As XmlNode = CreateFirstNode(doc, "AssetBuilderCertificate")
        Dim nn As XmlNode = AddNode(n, "Login")
        Me.ToXML(nn)

        doc.AppendChild(n)

        Dim FILE1 As FileInfo = New FileInfo(AFilename)
        ' The XML is written next to the target file under the fixed name Cert.xml. An
        ' existing file of that name in that folder is overwritten and then deleted.
        Dim xmlFile As FileInfo = New FileInfo(IO.Path.Combine(FILE1.Directory.FullName, "Cert.xml"))
        doc.Save(xmlFile.FullName)


        Dim z As ZipFile = New ZipFile()
        ' This password must match the one FromFile uses, or the entry cannot be extracted.
        z.Password = "ZIP_PASSWORD_PLACEHOLDER"
        ' An empty path stores the entry at the archive root, where FromFile looks for it.
        z.AddFile(xmlFile.FullName, "")
        z.Save(AFilename)
        xmlFile.Delete()
        xmlFile.Refresh()
        z.Dispose()
    End Sub



End Class
