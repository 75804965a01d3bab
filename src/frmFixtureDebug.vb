' Builds a debug view of the first selected fixture as a tree: its modes, DMX sources, features
' with their linked objects and condition ranges, its 3D child hierarchy and its sub fixtures.
' Each node's Tag holds the model object the node stands for, and selecting a node passes that Tag
' to the property grid for inspection. The tree is built once, from the constructor, after the
' form has been translated.
Imports V3D
Imports V3D.Objects

Public Class frmFixtureDebug

#Region " Declaration "

    ''' <summary>
    ''' Fixture shown in the tree; it stays Nothing when no fixture is selected, and then the tree
    ''' is left empty.
    ''' </summary>
    Dim fixt As TFixture

#End Region ' Declaration

#Region " Instance "

    Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Translator.TranslateForm(Me)

        ' Runs after InitializeComponent because it fills TV1, which must already exist.
        LoadTreeView()

    End Sub

#End Region ' Instance


    Private Sub LoadTreeView()

        ' Only the first entry, in the order of the Values collection, is shown; any further
        ' selected fixtures are ignored.
        Dim selectedFixts As List(Of TFixture) = Core.Session.Project.SelectionManager.SelectedFixtures().Values.ToList()

        If (selectedFixts.Count > 0) Then
            fixt = selectedFixts.First()
        End If

        If (fixt IsNot Nothing) Then

            ' Cleared first so that a rebuild does not add a second root node.
            TV1.Nodes.Clear()

            Dim fixtNode As New TreeNode(fixt.ToString())
            fixtNode.Tag = fixt

            Dim allModesNode As New TreeNode("All Modes")
            fixtNode.Nodes.Add(allModesNode)
            For Each mode As TFeatureMode In fixt.Modes
                Dim fmodeNode As New TreeNode(mode.ToString())
                fmodeNode.Tag = mode
                allModesNode.Nodes.Add(fmodeNode)

                For Each dmxSource As TSource_DMX In mode.DataSources

                    Dim dmxNode As New TreeNode(dmxSource.ToString())
                    dmxNode.Tag = dmxSource
                    fmodeNode.Nodes.Add(dmxNode)

                    ' The label is fixed, but the Tag carries the source's Function object, so
                    ' selecting this node shows it in the grid.
                    Dim functionNode As New TreeNode("Function Settings")
                    functionNode.Tag = dmxSource.Function
                    dmxNode.Nodes.Add(functionNode)


                    ' Leider kann die Hirachy nur hier richtig ausgegeben werden
                    ' Weil ein Feature nur innerhalb von Mode und DMX Source existiert

                    For Each feature As TBaseFeature In dmxSource.Features

                        Dim featureNode As New TreeNode(feature.ToString())
                        featureNode.Tag = feature
                        dmxNode.Nodes.Add(featureNode)

                        ' Group nodes are only added for non-empty lists. They carry no Tag, so
                        ' selecting one leaves the grid empty.
                        If feature.LinkedObjects.Count > 0 Then
                            Dim linkedObjectsNode As New TreeNode("Linked Ojects")
                            featureNode.Nodes.Add(linkedObjectsNode)
                            For Each obj As TDepenceObject In feature.LinkedObjects
                                Dim objectNode As New TreeNode(obj.ToString())
                                objectNode.Tag = obj
                                linkedObjectsNode.Nodes.Add(objectNode)
                            Next
                        End If

                        If feature.Conditions.Count > 0 Then
                            Dim conditionsNode As New TreeNode("Conditions")
                            featureNode.Nodes.Add(conditionsNode)
                            For Each cond As TCondition In feature.Conditions
                                ' Every condition gets the same label; its ranges beneath it are
                                ' told apart by their ToString text.
                                Dim condNode As New TreeNode("Condition")
                                condNode.Tag = cond
                                conditionsNode.Nodes.Add(condNode)
                                For Each rng As TConditionRange In cond.Ranges
                                    Dim rangeNode As New TreeNode(rng.ToString())
                                    rangeNode.Tag = rng
                                    condNode.Nodes.Add(rangeNode)
                                Next
                            Next

                        End If


                    Next

                Next

            Next

            Dim hirachNode As New TreeNode("3D Hirachy")
            fixtNode.Nodes.Add(hirachNode)

            ' Walks the 3D object tree recursively under the "3D Hirachy" node.
            LoadChildObjects(hirachNode, fixt.Childs)

            Dim allSubFixturesNode As New TreeNode("All Sub Fixtures")
            For Each subfix As V3D.TSubFixture In fixt.SubFixtures
                Dim subFixNode As New TreeNode("SubFix ID: " & subfix.SubFixID)
                subFixNode.Tag = subfix
                allSubFixturesNode.Nodes.Add(subFixNode)
            Next

            fixtNode.Nodes.Add(allSubFixturesNode)

            ' The root is attached to TV1 only after all its branches are built, so the tree
            ' appears complete at once.
            TV1.Nodes.Add(fixtNode)

        End If


    End Sub

    ''' <summary>
    ''' Depth-first. Each object's node is added first, then its children are loaded under it, and
    ''' wheel slots are appended after those children. For example, a wheel with one child and two
    ''' slots shows the child node followed by two "Slot" nodes.
    ''' </summary>
    Private Sub LoadChildObjects(treeNode As TreeNode, childObjects As List(Of TNullObject))

        For Each [cobj] As TNullObject In childObjects

            Dim node As New TreeNode([cobj].Name)
            node.Tag = [cobj]
            treeNode.Nodes.Add(node)

            LoadChildObjects(node, [cobj].Childs)

            If TypeOf [cobj] Is TWheelObject Then
                Dim wheelObj As TWheelObject = DirectCast([cobj], TWheelObject)
                For Each wheelSlot As V3D.Objects.TWheelSlot In wheelObj.Slots.Entries
                    Dim slotNode As New TreeNode("Slot")
                    slotNode.Tag = wheelSlot

                    node.Nodes.Add(slotNode)
                Next

            End If


        Next

    End Sub

    Private Sub TV1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TV1.AfterSelect

        If Not e.Node Is Nothing Then

            Dim itag As Object = e.Node.Tag
            ' Resets the grid before showing the new Tag. For a node without a Tag, itag is
            ' Nothing, and the grid stays empty.
            Me.SnPropertyGrid1.Grid.SelectedObjects = Nothing
            Me.SnPropertyGrid1.Grid.SelectedObject = Nothing
            Me.SnPropertyGrid1.Grid.UpdateRows()
            Me.SnPropertyGrid1.Grid.SelectedObject = itag

        Else

            ' When there is no node, the grid is only cleared.
            Me.SnPropertyGrid1.Grid.SelectedObjects = Nothing
            Me.SnPropertyGrid1.Grid.SelectedObject = Nothing
            Me.SnPropertyGrid1.Grid.UpdateRows()

        End If

    End Sub
End Class
