' A modal picker that fills the gallery's first group with the given effects and returns the one
' the user picks. Each gallery item carries its effect in Tag. A click records that effect in
' m_FX, and a double click records it and confirms. ShowDialog returns the recorded effect only
' when the dialog closes with OK, otherwise Nothing.
Imports DevExpress.XtraBars.Ribbon

Imports DevExpress.XtraBars.Ribbon.Gallery

Imports V3D


Public Class frmChooseEffect

  Private m_FX As TFXBase

  Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Translator.TranslateForm(Me)
    AddHandler GC1.Gallery.ItemClick, AddressOf GC1_ItemClick
    AddHandler GC1.Gallery.ItemDoubleClick, AddressOf GC1_ItemDoubleClick
  End Sub

  Overloads Function ShowDialog(owner As Form, EffectsToChoose As List(Of TFXBase)) As TFXBase
    ' Clear any earlier choice so a reused form can't return a stale effect.
    m_FX = Nothing
    ShowList(EffectsToChoose)
    If MyBase.ShowDialog(owner) = Windows.Forms.DialogResult.OK Then
      Return m_FX
    Else
      Return Nothing
    End If
  End Function

  Private Sub ShowList(list As List(Of TFXBase))
    ' Only the first group is used, and it must already exist; clearing it stops repeated calls
    ' from piling up items.
    GC1.Gallery.Groups(0).Items.Clear()
    For Each Fx As TFXBase In list
      Dim GI As New GalleryItem(Fx.Image, Fx.Name, "")
      GI.Tag = Fx
      GC1.Gallery.Groups(0).Items.Add(GI)
    Next
  End Sub

  Private Sub GC1_ItemClick(sender As Object, e As GalleryItemClickEventArgs)
    If e.Item IsNot Nothing Then
      m_FX = DirectCast(e.Item.Tag, TFXBase)
    End If
  End Sub

  Private Sub GC1_ItemDoubleClick(sender As Object, e As GalleryItemClickEventArgs)
    If e.Item IsNot Nothing Then
      m_FX = DirectCast(e.Item.Tag, TFXBase)
      ' Reuses the OK handler so a double click confirms at once.
      btnOK_Click(Nothing, Nothing)
    End If
  End Sub

  Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
    ' Pressing OK with nothing chosen leaves the dialog open.
    If m_FX IsNot Nothing Then
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
    m_FX = Nothing
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub
End Class
