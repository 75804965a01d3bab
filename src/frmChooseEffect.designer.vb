<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChooseEffect
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
    Me.btnOK = New System.Windows.Forms.Button()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.GC1 = New DevExpress.XtraBars.Ribbon.GalleryControl()
    Me.GalleryControlClient1 = New DevExpress.XtraBars.Ribbon.GalleryControlClient()
    CType(Me.GC1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GC1.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnOK
    '
    Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
    Me.btnOK.Location = New System.Drawing.Point(189, 327)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 0
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
    Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancel.Location = New System.Drawing.Point(270, 327)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 1
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'GC1
    '
    Me.GC1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GC1.Controls.Add(Me.GalleryControlClient1)
    Me.GC1.Gallery.AllowMarqueeSelection = True
    GalleryItemGroup1.Caption = "Effects"
    Me.GC1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
    Me.GC1.Gallery.HoverImageSize = New System.Drawing.Size(92, 92)
    Me.GC1.Gallery.ImageSize = New System.Drawing.Size(75, 75)
    Me.GC1.Gallery.ItemCheckMode = DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleCheck
    Me.GC1.Gallery.ScaleImages = DevExpress.Utils.DefaultBoolean.[True]
    Me.GC1.Gallery.ScrollMode = DevExpress.XtraBars.Ribbon.Gallery.GalleryScrollMode.Smooth
    Me.GC1.Gallery.ShowItemText = True
    Me.GC1.Location = New System.Drawing.Point(12, 12)
    Me.GC1.Name = "GC1"
    Me.GC1.Size = New System.Drawing.Size(507, 289)
    Me.GC1.TabIndex = 2
    Me.GC1.Text = "GalleryControl1"
    '
    'GalleryControlClient1
    '
    Me.GalleryControlClient1.GalleryControl = Me.GC1
    Me.GalleryControlClient1.Location = New System.Drawing.Point(2, 2)
    Me.GalleryControlClient1.Size = New System.Drawing.Size(486, 285)
    '
    'frmChooseEffect
    '
    Me.AcceptButton = Me.btnOK
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnCancel
    Me.ClientSize = New System.Drawing.Size(531, 362)
    Me.Controls.Add(Me.GC1)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnOK)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmChooseEffect"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Choose Effect"
    CType(Me.GC1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GC1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents GC1 As DevExpress.XtraBars.Ribbon.GalleryControl
  Friend WithEvents GalleryControlClient1 As DevExpress.XtraBars.Ribbon.GalleryControlClient
End Class
