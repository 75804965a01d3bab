<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAbout
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbCopyright = New System.Windows.Forms.Label()
        Me.lbVersion = New System.Windows.Forms.Label()
        Me.lbLicense = New System.Windows.Forms.Label()
        Me.lbCopyrightNotes = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbCopyright
        '
        Me.lbCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lbCopyright.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCopyright.ForeColor = System.Drawing.Color.Silver
        Me.lbCopyright.Location = New System.Drawing.Point(10, 8)
        Me.lbCopyright.Name = "lbCopyright"
        Me.lbCopyright.Size = New System.Drawing.Size(364, 13)
        Me.lbCopyright.TabIndex = 0
        Me.lbCopyright.Text = "Copyright© 2012-2019 by Rentelin GmbH. All rights reserverd. "
        '
        'lbVersion
        '
        Me.lbVersion.BackColor = System.Drawing.Color.Transparent
        Me.lbVersion.ForeColor = System.Drawing.Color.Silver
        Me.lbVersion.Location = New System.Drawing.Point(296, 345)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(266, 21)
        Me.lbVersion.TabIndex = 1
        Me.lbVersion.Text = "Version 0.0.0.0 Build 01.01.1985"
        Me.lbVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbLicense
        '
        Me.lbLicense.BackColor = System.Drawing.Color.Transparent
        Me.lbLicense.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbLicense.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicense.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbLicense.Location = New System.Drawing.Point(299, 391)
        Me.lbLicense.Name = "lbLicense"
        Me.lbLicense.Size = New System.Drawing.Size(263, 13)
        Me.lbLicense.TabIndex = 2
        Me.lbLicense.Text = "License Terms and Conditions"
        Me.lbLicense.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbCopyrightNotes
        '
        Me.lbCopyrightNotes.BackColor = System.Drawing.Color.Transparent
        Me.lbCopyrightNotes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbCopyrightNotes.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCopyrightNotes.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbCopyrightNotes.Location = New System.Drawing.Point(299, 423)
        Me.lbCopyrightNotes.Name = "lbCopyrightNotes"
        Me.lbCopyrightNotes.Size = New System.Drawing.Size(263, 13)
        Me.lbCopyrightNotes.TabIndex = 3
        Me.lbCopyrightNotes.Text = "Copyright notes"
        Me.lbCopyrightNotes.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dlgAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.Depence_2.My.Resources.Resources.Splash2018
        Me.ClientSize = New System.Drawing.Size(859, 482)
        Me.Controls.Add(Me.lbCopyrightNotes)
        Me.Controls.Add(Me.lbLicense)
        Me.Controls.Add(Me.lbVersion)
        Me.Controls.Add(Me.lbCopyright)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbCopyright As System.Windows.Forms.Label
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents lbLicense As System.Windows.Forms.Label
    Friend WithEvents lbCopyrightNotes As System.Windows.Forms.Label
End Class
