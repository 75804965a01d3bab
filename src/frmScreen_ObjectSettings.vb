' Shows a docked settings panel whose editor matches the current selection. Two shared V3D events
' feed it: a selection change, which reads the project's selection manager, and an external
' display request, which brings its own object array and sender. Both paths end in SetSelection.
' SetSelection empties the container, picks one of four reusable controls from the type of the
' first object, removes keyframe blocks that are group blocks, and passes the remaining objects to
' that control. The Disposed handler unsubscribes from both events.
Imports V3D.Objects
Imports System.Windows.Forms
Imports WeifenLuo.WinFormsUI.Docking
Imports V3D
Imports Globals
Imports System.Linq

Public Class frmScreen_ObjectSettings
    Inherits DockContent

    Private BasicObjectsControl1 As BasicObjectsControl
    Private MeshObjectsControl1 As MeshObjectsControl
    Private FixtureObjectsControl1 As FixtureObjectsControl
    Private RenderSettingsControl1 As RenderSettingsControl
    ''' <summary>
    ''' Holds the control that is currently in cContainer. It is replaced only when the selection is
    ''' non-empty.
    ''' </summary>
    Private ActiveControl As ISettingsControl
    ''' <summary>
    ''' Holds the sender of the last external display request. A selection change does not reset it.
    ''' </summary>
    Private MemSender As Object = Nothing

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        V3D.Translator.TranslateForm(Me)
        AddHandler V3D.TEvent.AfterSelectionChange, AddressOf Me.AfterSelectionChange
        AddHandler V3D.TEvent.DisplayExternalObjectInSettings, AddressOf Me.DisplayExternalObjectInSettings

        ' These controls are built once and reused. SetSelection adds whichever one it picks back
        ' into cContainer.
        BasicObjectsControl1 = New BasicObjectsControl
        BasicObjectsControl1.Dock = System.Windows.Forms.DockStyle.Fill
        MeshObjectsControl1 = New MeshObjectsControl
        MeshObjectsControl1.Dock = System.Windows.Forms.DockStyle.Fill
        FixtureObjectsControl1 = New FixtureObjectsControl
        FixtureObjectsControl1.Dock = System.Windows.Forms.DockStyle.Fill
        RenderSettingsControl1 = New RenderSettingsControl
        RenderSettingsControl1.Dock = System.Windows.Forms.DockStyle.Fill

        cContainer.Controls.Clear()
    End Sub

    Private Sub DisplayExternalObjectInSettings(ByVal sender As Object, ByVal settings_objects() As Object, ByVal bAutoShow As Boolean)

        MemSender = sender

        ' A Nothing array ends in SetSelection(Nothing), which leaves the panel empty.
        If settings_objects Is Nothing Then
            Me.SetSelection(Nothing)
        Else
            Me.SetSelection(settings_objects.ToList)
        End If

        If bAutoShow Then Me.Show()
    End Sub

    Private Sub frmScreen_ObjectSettings_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        Me.Focus()

    End Sub

    Private Sub frmScreen_ObjectSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    Private Sub frmScreen_ObjectSettings_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler V3D.TEvent.AfterSelectionChange, AddressOf Me.AfterSelectionChange
        RemoveHandler V3D.TEvent.DisplayExternalObjectInSettings, AddressOf Me.DisplayExternalObjectInSettings
    End Sub

    Private Sub AfterSelectionChange(ByVal sender As Object)
        ' The Disposed handler removes this from the shared event; the check stays as a guard.
        If Not Me.IsDisposed Then
            SetSelection(CType(Core.Session.Project, TBaseProject).SelectionManager.SelectedObjects().Values)
        End If
    End Sub

    Private Sub SetSelection(ByVal SelList As IEnumerable(Of Object))

        ' Clearing comes first, so an empty or Nothing selection leaves the panel blank while
        ' ActiveControl still points to the previous control.
        cContainer.Controls.Clear()


        'Keyfram-Blöcke der Gruppe rausfiltern
        ' Sonst wird die Gruppe nicht zu den selektierten Objekten gerechnet

        If Not SelList Is Nothing AndAlso SelList.Count <> 0 Then


            ' Only the first item decides which control is used. For example, [model, fixture]
            ' goes to the mesh control with both objects.
            If TypeOf (SelList(0)) Is V3D.Objects.T3DModel Then
                ActiveControl = MeshObjectsControl1
            ElseIf TypeOf (SelList(0)) Is TFixture Then
                If TGlobal.IsFixtureBuilder Then
                    ActiveControl = BasicObjectsControl1
                Else
                    ActiveControl = FixtureObjectsControl1
                End If
            ElseIf TypeOf (SelList(0)) Is V3D.TRenderSettings Then
                ActiveControl = RenderSettingsControl1
            Else
                ' MemSender reaches the basic control only on this fallback path, not on the
                ' fixture-builder path.
                BasicObjectsControl1.MemSender = Me.MemSender
                ActiveControl = BasicObjectsControl1
            End If

            cContainer.Controls.Add(ActiveControl)

            ' The filter runs after the control is chosen. For [group keyframe block, light], the
            ' basic control is picked because of the first item, yet only the light is passed on.
            Dim list As New List(Of Object)
            For Each item As Object In SelList
                Dim b As Boolean = False

                '== Keyframe = GroupBlock (aus der Group wurde ein Keyframe Block generiert 
                If TypeOf item Is TBlock_Keyframe Then
                    If CType(item, TBlock_Keyframe).IsGroupBlock Then b = True
                End If

                If Not b Then list.Add(item)

            Next item
            ' If every item was a group keyframe block, the list passed here is empty.
            ActiveControl.SetObjects(list)

        End If


    End Sub

End Class
