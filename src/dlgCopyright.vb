' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Shows the copyright notes of the components this build of the program uses.
''' </summary>
Public Class dlgCopyright

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        TextBox1.Text = String.Join(vbCrLf, {
            "This program uses the following components:",
            "",
            "DockPanel Suite - Copyright (c) Weifen Luo and the DockPanel Suite contributors. MIT License.",
            "Json.NET (Newtonsoft.Json) - Copyright (c) James Newton-King. MIT License.",
            "DotNetZip - Copyright (c) Dino Chiesa and contributors. Microsoft Public License (Ms-PL).",
            "",
            "Each component's licence text comes with its package."})
        TextBox1.SelectionStart = 0
    End Sub

End Class
