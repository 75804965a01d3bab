' Plain stand-in for the engine's translation service (V3D.Translator), LocalizedField and
' MyMessageBox. Texts pass through untranslated unless a translation was learned or loaded;
' TranslateForm and TranslateControl leave forms and controls as they are.
Imports System.IO
Imports System.Xml

Namespace V3D
    ''' <summary>Marks a constant as a text to translate.</summary>
    <AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)>
    Partial Public Class LocalizedField
    End Class

    ''' <summary>One text to translate and its translations per language.</summary>
    Partial Public Class TTranslationTextItem
        Private ReadOnly _translations As New Dictionary(Of String, String)

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String

        ''' <summary>The learned translation, or the key itself when there is none.</summary>
        Public Function GetTranslation(ByVal language As Object) As String
            Dim text As String = Nothing
            If _translations.TryGetValue(CStr(language.ToString()), text) Then Return text
            Return Key
        End Function

        Public Sub LearnTranslation(ByVal language As Object, ByVal text As String)
            _translations(language.ToString()) = text
        End Sub

        Friend ReadOnly Property Translations As Dictionary(Of String, String)
            Get
                Return _translations
            End Get
        End Property
    End Class

    Partial Public Class MyMessageBox
        Private Sub New()
        End Sub

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return Translator.MessageBox(text, caption, buttons, icon)
        End Function

        Public Shared Function ShowInputBox(ByVal prompt As String, ByVal title As String, ByVal defaultText As String, ByVal password As Boolean) As String
            Return Translator.InputBox(prompt, title, defaultText, password)
        End Function
    End Class
End Namespace

Namespace V3D.Translator
    Public Module TranslatorModule
        ''' <summary>Every known text by its key.</summary>
        Public ReadOnly dcTranslation As New Dictionary(Of String, TTranslationTextItem)

        ''' <summary>The language GetTranslation translates into (Nothing: none, texts pass through).</summary>
        Public Property CurrentLanguage As Object

        Public Function GetTranslation(ByVal text As String) As String
            If text Is Nothing Then Return Nothing
            Dim item As TTranslationTextItem = Nothing
            If CurrentLanguage IsNot Nothing AndAlso dcTranslation.TryGetValue(text, item) Then Return item.GetTranslation(CurrentLanguage)
            Return text
        End Function

        Public Sub TranslateForm(ByVal form As Form)
        End Sub

        Public Sub TranslateControl(ByVal control As Control)
        End Sub

        Public Function MessageBox(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(GetTranslation(text), GetTranslation(caption), buttons, icon)
        End Function

        Public Function MsgBox(ByVal prompt As String, ByVal style As MsgBoxStyle, ByVal title As Object) As MsgBoxResult
            Return Interaction.MsgBox(GetTranslation(prompt), style, If(title Is Nothing, Nothing, GetTranslation(CStr(title))))
        End Function

        ''' <summary>Asks for a text; returns "" when the user cancels.</summary>
        Public Function InputBox(ByVal prompt As String, ByVal title As String, ByVal defaultText As Object, ByVal password As Boolean) As String
            Using dlg As New Form(), lbl As New Label(), box As New TextBox(), ok As New Button(), cancel As New Button()
                dlg.Text = GetTranslation(title)
                dlg.FormBorderStyle = FormBorderStyle.FixedDialog
                dlg.StartPosition = FormStartPosition.CenterParent
                dlg.ClientSize = New Size(320, 110)
                dlg.MinimizeBox = False : dlg.MaximizeBox = False
                lbl.SetBounds(10, 10, 300, 20) : lbl.Text = GetTranslation(prompt)
                box.SetBounds(10, 35, 300, 22) : box.Text = CStr(defaultText) : box.UseSystemPasswordChar = password
                ok.SetBounds(150, 72, 75, 26) : ok.Text = "OK" : ok.DialogResult = DialogResult.OK
                cancel.SetBounds(235, 72, 75, 26) : cancel.Text = "Cancel" : cancel.DialogResult = DialogResult.Cancel
                dlg.Controls.AddRange(New Control() {lbl, box, ok, cancel})
                dlg.AcceptButton = ok : dlg.CancelButton = cancel
                If dlg.ShowDialog() = DialogResult.OK Then Return box.Text
                Return ""
            End Using
        End Function

        Private Function Learn(ByVal key As String) As TTranslationTextItem
            Dim item As TTranslationTextItem = Nothing
            If Not dcTranslation.TryGetValue(key, item) Then
                item = New TTranslationTextItem(key)
                dcTranslation(key) = item
            End If
            Return item
        End Function

        ''' <summary>Writes every text and its translations as XML.</summary>
        Public Sub Save(ByVal file As FileInfo)
            Dim doc As New XmlDocument()
            Dim root = doc.AppendChild(doc.CreateElement("Translation"))
            For Each item In dcTranslation.Values
                Dim n = root.AppendChild(doc.CreateElement("Text"))
                n.Attributes.Append(doc.CreateAttribute("Key")).Value = item.Key
                For Each kv In item.Translations
                    Dim t = n.AppendChild(doc.CreateElement("Translation"))
                    t.Attributes.Append(doc.CreateAttribute("Language")).Value = kv.Key
                    t.InnerText = kv.Value
                Next
            Next
            doc.Save(file.FullName)
        End Sub

        ''' <summary>Reads what Save wrote; a missing file leaves the texts as they are.</summary>
        Public Sub Load(ByVal file As FileInfo)
            If Not file.Exists Then Return
            Dim doc As New XmlDocument()
            doc.Load(file.FullName)
            For Each n As XmlNode In doc.SelectNodes("/Translation/Text")
                Dim item = Learn(n.Attributes("Key").Value)
                For Each t As XmlNode In n.SelectNodes("Translation")
                    item.LearnTranslation(t.Attributes("Language").Value, t.InnerText)
                Next
            Next
        End Sub

        ''' <summary>Writes "key;translation" lines for one language.</summary>
        Public Sub ExportToCSV(ByVal file As FileInfo, ByVal language As Object)
            Using w As New StreamWriter(file.FullName, False, Text.Encoding.UTF8)
                For Each item In dcTranslation.Values
                    w.WriteLine(CsvField(item.Key) & ";" & CsvField(item.GetTranslation(language)))
                Next
            End Using
        End Sub

        ''' <summary>Reads "key;translation" lines for one language.</summary>
        Public Sub ImportFromCSV(ByVal file As FileInfo, ByVal language As Object)
            Using parser As New FileIO.TextFieldParser(file.FullName, Text.Encoding.UTF8)
                parser.SetDelimiters(";")
                parser.HasFieldsEnclosedInQuotes = True
                While Not parser.EndOfData
                    Dim fields = parser.ReadFields()
                    If fields IsNot Nothing AndAlso fields.Length >= 2 Then Learn(fields(0)).LearnTranslation(language, fields(1))
                End While
            End Using
        End Sub

        Private Function CsvField(ByVal s As String) As String
            Return """" & s.Replace("""", """""") & """"
        End Function
    End Module
End Namespace

Namespace V3D
    Public Module MessageModule
        ''' <summary>Shows text with a stop sign and an OK button.</summary>
        Public Sub msgboxStop(ByVal text As String)
            System.Windows.Forms.MessageBox.Show(Translator.GetTranslation(text), "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Sub
    End Module
End Namespace
