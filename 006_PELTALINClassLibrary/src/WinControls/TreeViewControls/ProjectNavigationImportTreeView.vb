' Extends the Windows Forms tree view so that data-row import nodes can be ticked as a cascade and
' can carry three mutually exclusive radio glyphs drawn beside the label. A click on a node sets
' its own state first. The new state then flows down to its children, across to every other node
' with the same primary key GUID, and then up to its ancestors, or it clears ancestors whose
' children are all unchecked. Nodes added by expansion copy their state from any same-key node
' already in the tree. Shared helpers save the expanded branches and the selection by GUID and
' restore them after the tree is rebuilt. A per-level list maps tree depth to an element kind.
Option Explicit On
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports System.Windows.Forms.VisualStyles
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D

Namespace WinControls.TreeViewControls

Public Class ProjectNavigationImportTreeView
    Inherits System.Windows.Forms.TreeView
    ''' <summary>
    ''' Exposed only through DataSource; the drawing and checking code here does not touch it.
    ''' </summary>
    Private _PELTALINDataset As PELTALINExportImport
    ''' <summary>
    ''' Maps node depth (index) to the element kind shown at that depth; stays Nothing until
    ''' ClearElementOrder runs.
    ''' </summary>
    Private _PELTALINElementOrder As List(Of PELTALINInputElement)
    ''' <summary>
    ''' Radio glyph size, refreshed each time OnDrawNode paints a radio node and read by cbx for
    ''' both drawing and hit testing. While it is still Size.Empty, cbx returns zero-size
    ''' rectangles, so no click can land on a glyph.
    ''' </summary>
    Private glyph As Size = Size.Empty
    ''' <summary>
    ''' Kinds of import element that can be assigned to a tree level; None is the answer for levels
    ''' with no assignment.
    ''' </summary>
    Public Enum PELTALINInputElement
        None
        RegistrationUnit
        ProjectUnit
        MacroPlot
        MonitoringStatus
        SampleEvent
        Protocol
        Method
        SpeciesPickList
    End Enum

    ''' <summary>
    ''' This must be called before AddPELTALINElementToOrder. Until then the list is Nothing, and adding
    ''' to it fails into the log.
    ''' </summary>
    Public Sub ClearElementOrder()
        Try
            _PELTALINElementOrder = New List(Of PELTALINInputElement)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Public Sub AddPELTALINElementToOrder(ByVal newObject As PELTALINInputElement)
        Try
            ' Entries are appended, so the n-th call defines level n-1; calling twice with the
            ' same kind simply maps two levels to it.
            _PELTALINElementOrder.Add(newObject)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Public Function GetPELTALINElementAtIndex(ByVal NodeLevel As Integer) As PELTALINInputElement
        Try
            ' A level past the end maps to None; for example, with three entries, levels 0 to 2
            ' resolve and level 3 returns None. A negative level throws, is logged, and the
            ' function then returns the enum default, None.
            If _PELTALINElementOrder.Count - 1 < NodeLevel Then
                Return PELTALINInputElement.None
            Else
                Return _PELTALINElementOrder(NodeLevel)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public Property SelectedDataRowNode() As DataRowImportTreeNode
        Get
            ' Returns Nothing both when nothing is selected and when the selected node is a plain
            ' TreeNode.
            If Not Me.SelectedNode Is Nothing AndAlso TypeOf Me.SelectedNode Is DataRowImportTreeNode Then
                Return CType(Me.SelectedNode, DataRowImportTreeNode)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As DataRowImportTreeNode)
            Me.SelectedNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Records every expanded root as a DictionaryEntry of the node and its own list of expanded
    ''' children, nested to any depth. The For Each casts every root to DataRowImportTreeNode, so a
    ''' root of another type throws; after logging, the function returns Nothing rather than a
    ''' partial list.
    ''' </summary>
    Public Shared Function CaptureOpenTreeNodes(ByVal baseTreeView As TreeView) As ArrayList
        Dim ReturnList As New ArrayList
        Try
            For Each dataNode As DataRowImportTreeNode In baseTreeView.Nodes
                If dataNode.IsExpanded Then
                    ReturnList.Add(CaptureOpenTreeNodes(dataNode))
                End If
            Next
            Return ReturnList
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Collapsed children are left out along with their whole subtree, so only branches that are
    ''' open all the way down are recorded.
    ''' </summary>
    Private Shared Function CaptureOpenTreeNodes(ByVal baseNode As DataRowImportTreeNode) As DictionaryEntry
        Dim ReturnList As New ArrayList
        Try
            For Each subNode As DataRowImportTreeNode In baseNode.Nodes
                If subNode.IsExpanded Then
                    ReturnList.Add(CaptureOpenTreeNodes(subNode))
                End If
            Next
            Return New DictionaryEntry(baseNode, ReturnList)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Restores a list from CaptureOpenTreeNodes onto a tree that may hold new node objects,
    ''' matching by primary key GUID rather than by reference. A node is selected only if it is
    ''' visited, meaning it is a root or a child of a restored expanded node, so a selection inside
    ''' a collapsed branch is not reselected.
    ''' </summary>
    Public Shared Sub ReOpenTreeNodes(ByVal baseTreeView As TreeView, ByVal NodeList As ArrayList, ByVal selectedGUID As Guid)
        Try
            Dim newNode As DataRowImportTreeNode
            For Each newNode In baseTreeView.Nodes
                If newNode.GetPrimaryKeyGuid.Equals(selectedGUID) Then
                    newNode.TreeView.SelectedNode = newNode
                End If
                For Each orgDictMember As DictionaryEntry In NodeList
                    ' Each saved entry is compared against every current node, so two roots
                    ' sharing a GUID would both be expanded from the same saved subtree.
                    If CType(orgDictMember.Key, DataRowImportTreeNode).GetPrimaryKeyGuid.Equals(newNode.GetPrimaryKeyGuid) Then
                        ' Expand raises AfterExpand before the recursion, so the children have
                        ' already been built and had their state copied when their own saved
                        ' entries are matched.
                        newNode.Expand()
                        ReOpenTreeNodes(newNode, CType(orgDictMember.Value, ArrayList), selectedGUID)
                    End If
                Next
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same matching as the public overload, applied one level down to the children of a node that
    ''' was just expanded.
    ''' </summary>
    Private Shared Sub ReOpenTreeNodes(ByVal baseNode As DataRowImportTreeNode, ByVal NodeList As ArrayList, ByVal selectedGUID As Guid)
        Try
            Dim newNode As DataRowImportTreeNode
            For Each newNode In baseNode.Nodes
                If newNode.GetPrimaryKeyGuid.Equals(selectedGUID) Then
                    newNode.TreeView.SelectedNode = newNode
                End If
                For Each orgDictMember As DictionaryEntry In NodeList
                    If CType(orgDictMember.Key, DataRowImportTreeNode).GetPrimaryKeyGuid.Equals(newNode.GetPrimaryKeyGuid) Then
                        newNode.Expand()
                        ReOpenTreeNodes(newNode, CType(orgDictMember.Value, ArrayList), selectedGUID)
                    End If
                Next
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#Region " Public Properties (Custom) "

    <System.ComponentModel.Category("Data")> _
    Public Property DataSource() As PELTALINExportImport
        Get
            Return _PELTALINDataset
        End Get
        Set(ByVal Value As PELTALINExportImport)
            _PELTALINDataset = Value
        End Set
    End Property

    ''' <summary>
    ''' Extra pixels between neighbouring radio glyphs, used by cbx. As an auto-property it starts
    ''' at 0, which places the glyphs edge to edge.
    ''' </summary>
    <System.ComponentModel.Category("Appearance")> _
    <System.ComponentModel.Description("Number of pixels between the checkboxes.")> _
    <System.ComponentModel.DisplayName("Checkbox Spacing")> _
    Public Property Spacing() As Integer

#End Region

    ''' <summary>
    ''' Runs after any node expands. It calls ExpandNode on data nodes and then syncs each direct
    ''' child with any same-key node elsewhere in the tree.
    ''' </summary>
    Private Sub trvProjectNavigation_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles MyBase.AfterExpand

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Updates are suspended because the sync below can change check state across the whole
            ' tree. The Finally block resumes them even if a step throws.
            e.Node.TreeView.SuspendLayout()
            e.Node.TreeView.BeginUpdate()
            If TypeOf e.Node Is DataRowImportTreeNode Then
                Dim tempNode As DataRowImportTreeNode = CType(e.Node, DataRowImportTreeNode)
                tempNode.ExpandNode()

                For Each subNode As TreeNode In tempNode.Nodes
                    If TypeOf subNode Is DataRowImportTreeNode Then
                        Dim newDataNode As DataRowImportTreeNode = CType(subNode, DataRowImportTreeNode)
                        ' The whole tree is searched from the roots, not just the new node's
                        ' branch, since the same record can appear under another parent.
                        CheckNewNodeIfCheckedElsewhere(Me.Nodes, newDataNode)
                    End If
                Next
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            e.Node.TreeView.EndUpdate()
            e.Node.TreeView.ResumeLayout(False)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Pushes nodeChecked down through every descendant, recursing before handling each node's own
    ''' radio flags. A checked radio node keeps an existing choice or falls back to the first glyph,
    ''' while an unchecked one clears all three. The check1 to check3 arguments are only handed on
    ''' to the recursive call.
    ''' </summary>
    Private Sub CheckAllChildNodes(ByRef treeNodes As TreeNodeCollection, ByVal nodeChecked As Boolean, ByVal check1 As Boolean, ByVal check2 As Boolean, ByVal check3 As Boolean)
        Try
            If Not treeNodes Is Nothing Then
                If treeNodes.Count > 0 Then
                    For Each subNode As TreeNode In treeNodes
                        ' The checked state is set before the recursion, so grandchildren are
                        ' handled before this node's radio flags and repeat sync run.
                        subNode.Checked = nodeChecked
                        If Not subNode.Nodes Is Nothing AndAlso subNode.Nodes.Count > 0 Then
                            CheckAllChildNodes(subNode.Nodes, nodeChecked, check1, check2, check3)
                        End If
                        If TypeOf subNode Is DataRowImportTreeNode Then
                            Dim tempSubNode As DataRowImportTreeNode = CType(subNode, DataRowImportTreeNode)
                            If tempSubNode.RadioButtons Then
                                If nodeChecked Then

                                    'Make sure that one node is checked, but only one is checked
                                    If Not ((tempSubNode.Check1 OrElse tempSubNode.Check2 OrElse tempSubNode.Check3)) Then
                                        tempSubNode.Check1 = True
                                        tempSubNode.Check2 = False
                                        tempSubNode.Check3 = False
                                    End If
                                Else
                                    tempSubNode.Check1 = False
                                    tempSubNode.Check2 = False
                                    tempSubNode.Check3 = False
                                End If
                            End If

                            'If it's a first-level node, check to see if it repeats
                            If tempSubNode.Parent IsNot Nothing AndAlso tempSubNode.Parent.Parent Is Nothing Then
                                CheckRepeatedNodes(Me.Nodes, tempSubNode)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole collection depth-first and copies checkedNode's state onto every other node
    ''' with the same primary key GUID. Each copy then cascades down to its children and, when a
    ''' glyph is set, up to its ancestors. The reference test skips checkedNode itself.
    ''' </summary>
    Private Sub CheckRepeatedNodes(ByRef treeNodes As TreeNodeCollection, ByRef checkedNode As DataRowImportTreeNode)
        Try
            For Each subNode As TreeNode In treeNodes
                If TypeOf subNode Is DataRowImportTreeNode Then
                    Dim tempSubNode As DataRowImportTreeNode = CType(subNode, DataRowImportTreeNode)
                    If tempSubNode.GetPrimaryKeyGuid = checkedNode.GetPrimaryKeyGuid Then
                        If Not tempSubNode Is checkedNode Then
                            tempSubNode.Checked = checkedNode.Checked
                            If tempSubNode.RadioButtons Then
                                ' The glyph flags are copied only when the target shows radio
                                ' buttons. A target without them keeps its own flags and takes
                                ' only Checked.
                                tempSubNode.Check1 = checkedNode.Check1
                                tempSubNode.Check2 = checkedNode.Check2
                                tempSubNode.Check3 = checkedNode.Check3
                            End If
                            If tempSubNode.Check1 OrElse tempSubNode.Check2 OrElse tempSubNode.Check3 Then tempSubNode.CheckNode()


                            'if there are curently children lower in the hierarchy, they should be checked
                            If tempSubNode.Nodes.Count > 0 Then
                                CheckAllChildNodes(tempSubNode.Nodes, tempSubNode.Checked, tempSubNode.Check1, tempSubNode.Check2, tempSubNode.Check3)
                            End If

                            If tempSubNode.Check1 OrElse tempSubNode.Check2 OrElse tempSubNode.Check3 Then CheckParentNodes(tempSubNode)

                        End If
                    End If
                    ' The recursion goes on below a matched node as well, so a same-key node
                    ' nested under another copy is found too.
                    If tempSubNode.Nodes.Count > 0 Then CheckRepeatedNodes(tempSubNode.Nodes, checkedNode)
                End If

            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Gives a newly added node the state of a node with the same primary key found elsewhere. Its
    ''' children then follow that state, and its ancestors are checked when it is checked.
    ''' </summary>
    Private Sub CheckNewNodeIfCheckedElsewhere(ByRef treeNodes As TreeNodeCollection, ByRef newNode As DataRowImportTreeNode)
        Try
            For Each subNode As TreeNode In treeNodes
                If TypeOf subNode Is DataRowImportTreeNode Then
                    Dim tempSubNode As DataRowImportTreeNode = CType(subNode, DataRowImportTreeNode)
                    ' Compares GUIDs, so a match only requires the same underlying record, even
                    ' when the nodes sit at different depths.
                    If newNode.GetPrimaryKeyGuid = tempSubNode.GetPrimaryKeyGuid Then
                        If Not newNode Is tempSubNode Then
                            newNode.Checked = tempSubNode.Checked
                            If newNode.RadioButtons Then
                                newNode.Check1 = tempSubNode.Check1
                                newNode.Check2 = tempSubNode.Check2
                                newNode.Check3 = tempSubNode.Check3
                            End If
                            ' CheckNode is called even when the copied state is unchecked, unlike
                            ' CheckRepeatedNodes, which calls it only when a glyph flag is set.
                            newNode.CheckNode()
                            'if there are curently children lower in the hierarchy, they should be checked
                            If newNode.Nodes.Count > 0 Then
                                CheckAllChildNodes(newNode.Nodes, newNode.Checked, newNode.Check1, newNode.Check2, newNode.Check3)
                            End If
                            If newNode.Checked Then CheckParentNodes(newNode)
                            ' Return leaves only the current level of recursion. Callers higher up
                            ' keep scanning their remaining siblings, so a later same-key node can
                            ' copy its state again.
                            Return
                        End If
                    End If
                    If tempSubNode.Nodes.Count > 0 Then CheckNewNodeIfCheckedElsewhere(tempSubNode.Nodes, newNode)
                End If
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks from the node's parent up to the root and gives each ancestor the node's Checked
    ''' value. A radio ancestor that becomes checked keeps any existing choice or defaults to the
    ''' first glyph.
    ''' </summary>
    Private Sub CheckParentNodes(ByRef dataNode As DataRowImportTreeNode)
        Try
            Dim tempNode As TreeNode = dataNode
            While Not tempNode.Parent Is Nothing
                tempNode = tempNode.Parent
                tempNode.Checked = dataNode.Checked
                If TypeOf tempNode Is DataRowImportTreeNode Then
                    Dim tempDataNode As DataRowImportTreeNode = CType(tempNode, DataRowImportTreeNode)
                    If tempDataNode.RadioButtons Then
                        If tempDataNode.Checked Then
                            'Make sure that one node is checked, but only one is checked
                            If Not (tempDataNode.Check1 OrElse tempDataNode.Check2 OrElse tempDataNode.Check3) Then
                                tempDataNode.Check1 = True
                                tempDataNode.Check2 = False
                                tempDataNode.Check3 = False
                            End If
                        Else
                            tempDataNode.Check1 = False
                            tempDataNode.Check2 = False
                            tempDataNode.Check3 = False
                        End If
                    End If
                End If
            End While

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Post-order pass over the tree. Children are processed first, so clearing a parent whose
    ''' children are all unchecked can in turn leave its own parent with no checked child, and
    ''' clearing spreads up any number of levels. Leaves are never changed, and checked parents are
    ''' never set checked here.
    ''' </summary>
    Private Sub UncheckParentNodes(ByRef treeNodes As TreeNodeCollection)
        Try

            For Each parentNode As TreeNode In treeNodes
                If Not parentNode.Nodes Is Nothing AndAlso parentNode.Nodes.Count > 0 Then

                    UncheckParentNodes(parentNode.Nodes)

                    Dim allUnchecked As Boolean = True

                    For Each childNode As TreeNode In parentNode.Nodes
                        ' Stops at the first checked child. A parent with at least one checked
                        ' child keeps its current state.
                        If Not allUnchecked OrElse childNode.Checked Then
                            allUnchecked = False
                            Exit For
                        End If
                    Next
                    If allUnchecked Then
                        parentNode.Checked = False
                        If TypeOf parentNode Is DataRowImportTreeNode Then
                            Dim tempNode As DataRowImportTreeNode = CType(parentNode, DataRowImportTreeNode)
                            If tempNode.RadioButtons Then
                                tempNode.Check1 = False
                                tempNode.Check2 = False
                                tempNode.Check3 = False
                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Owner-draws data nodes and leaves any other node type to default drawing. A selected node
    ''' gets a highlight bar across the full client width instead of the label width, with white
    ''' text; other nodes get the parent background and black text.
    ''' </summary>
    Protected Overrides Sub OnDrawNode(ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs)

        Try
            Me.SuspendLayout()

            ' ** Skip if the node is not a DataRowImportTreeNode **
            Dim dataNode As DataRowImportTreeNode = TryCast(e.Node, DataRowImportTreeNode)

            If dataNode Is Nothing Then
                e.DrawDefault = True
                Return
            End If

            Dim nodeRectangle As Rectangle

            If dataNode.IsSelected Then
                nodeRectangle = New Rectangle(e.Bounds.Location, New Size(Me.ClientSize.Width, e.Bounds.Height))
                e.Graphics.FillRectangle(SystemBrushes.MenuHighlight, nodeRectangle)
                e.Graphics.DrawString(dataNode.Label, Me.Font, Brushes.White, e.Bounds.X, e.Bounds.Y)
            Else
                RadioButtonRenderer.DrawParentBackground(e.Graphics, e.Bounds, Me)
                e.Graphics.DrawString(dataNode.Label, Me.Font, Brushes.Black, e.Bounds.X, e.Bounds.Y)
            End If

            If dataNode.RadioButtons Then
                ' Get glyph size
                Dim checkedRbn As RadioButtonState = System.Windows.Forms.VisualStyles.RadioButtonState.CheckedNormal
                Dim uncheckedRbn As RadioButtonState = System.Windows.Forms.VisualStyles.RadioButtonState.UncheckedNormal

                ' Measured on every draw of a radio node, so the stored glyph always matches the
                ' current Graphics and visual style before cbx uses it for drawing and later for
                ' click tests.
                glyph = RadioButtonRenderer.GetGlyphSize(e.Graphics, checkedRbn)

                ' Draw radio glyphs on the node
                Dim rbn1State As RadioButtonState = If(dataNode.Check1, checkedRbn, uncheckedRbn)
                Dim rbn2State As RadioButtonState = If(dataNode.Check2, checkedRbn, uncheckedRbn)
                Dim rbn3State As RadioButtonState = If(dataNode.Check3, checkedRbn, uncheckedRbn)

                ' The glyph positions come from the same cbx call that OnNodeMouseClick uses, so
                ' what is drawn and what can be clicked line up, offset by the node's LeftPadding.
                RadioButtonRenderer.DrawRadioButton(e.Graphics, cbx(e.Bounds, 0, dataNode.LeftPadding).Location, rbn1State)
                RadioButtonRenderer.DrawRadioButton(e.Graphics, cbx(e.Bounds, 1, dataNode.LeftPadding).Location, rbn2State)
                RadioButtonRenderer.DrawRadioButton(e.Graphics, cbx(e.Bounds, 2, dataNode.LeftPadding).Location, rbn3State)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Me.ResumeLayout(False)
        End Try

    End Sub

    ''' <summary>
    ''' Handles clicks on data nodes itself and passes clicks on other node types to the base class.
    ''' A radio node takes the clicked glyph; any other data node updates the selection. The result
    ''' then cascades to children, repeated nodes and parents, and the tree is repainted.
    ''' </summary>
    Protected Overrides Sub OnNodeMouseClick(ByVal e As TreeNodeMouseClickEventArgs)

        If e Is Nothing Then Return

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.SuspendLayout()
            Me.BeginUpdate()
            If TypeOf e.Node Is DataRowImportTreeNode Then
                Dim dataNode As DataRowImportTreeNode = CType(e.Node, DataRowImportTreeNode)


                If dataNode.RadioButtons Then
                    ' Hit tests run in glyph order. A click on a glyph checks the node and makes
                    ' that glyph the only one set, so glyph 2 gives Check1 False, Check2 True and
                    ' Check3 False.
                    If cbx(dataNode.Bounds, 0, dataNode.LeftPadding).Contains(e.Location) Then
                        dataNode.Checked = True
                        dataNode.Check1 = True
                        dataNode.Check2 = False
                        dataNode.Check3 = False
                    ElseIf cbx(dataNode.Bounds, 1, dataNode.LeftPadding).Contains(e.Location) Then
                        dataNode.Checked = True
                        dataNode.Check2 = True
                        dataNode.Check1 = False
                        dataNode.Check3 = False
                    ElseIf cbx(dataNode.Bounds, 2, dataNode.LeftPadding).Contains(e.Location) Then
                        dataNode.Checked = True
                        dataNode.Check3 = True
                        dataNode.Check1 = False
                        dataNode.Check2 = False
                    End If

                    ' This also covers clicks that miss every glyph, when Checked is left as it
                    ' was. An unchecked node loses all glyphs, and a checked node with no glyph
                    ' gets the first one.
                    If Not dataNode.Checked Then
                        dataNode.Check1 = False
                        dataNode.Check2 = False
                        dataNode.Check3 = False
                    Else
                        If Not (dataNode.Check1 OrElse dataNode.Check2 OrElse dataNode.Check3) Then
                            dataNode.Check1 = True
                            dataNode.Check2 = False
                            dataNode.Check3 = False
                        End If
                    End If
                Else
                    ' A Ctrl+click on the node that is already selected clears the selection.
                    ' Because SelectedNode is that node and not Nothing here, the If always yields
                    ' Nothing. Any other click selects the node.
                    If dataNode Is SelectedNode AndAlso Control.ModifierKeys = Keys.Control Then
                        SelectedNode = If(SelectedNode Is Nothing, dataNode, Nothing)
                    Else
                        SelectedNode = dataNode
                    End If
                End If

                dataNode.CheckNode()
                If dataNode.Nodes.Count > 0 Then
                    CheckAllChildNodes(dataNode.Nodes, dataNode.Checked, dataNode.Check1, dataNode.Check2, dataNode.Check3)
                End If

                ' The clicked node itself is skipped by reference inside CheckRepeatedNodes, so
                ' only its other copies take the new state.
                CheckRepeatedNodes(Me.Nodes, dataNode)

                If dataNode.Checked Then
                    CheckParentNodes(dataNode)
                Else
                    ' Unchecking rescans the whole tree rather than just this node's ancestors,
                    ' since the same-key copies cleared above may sit under other parents.
                    UncheckParentNodes(Me.Nodes)
                End If

                Invalidate()
            Else
                MyBase.OnNodeMouseClick(e)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Me.EndUpdate()
            Me.ResumeLayout(False)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Gives the rectangle of radio glyph index check (0 to 2): left edge + 2 + (glyph width +
    ''' Spacing) × index + offset, top + 2, glyph-sized. For example, with left 40, glyph width 13,
    ''' Spacing 4, index 1 and offset 10, the x coordinate is 40 + 2 + 17 + 10 = 69.
    ''' </summary>
    Private Function cbx(ByVal bounds As Rectangle, ByVal check As Integer, ByVal offset As Integer) As Rectangle
        Return New Rectangle(
            (bounds.Left + 2 + (glyph.Width + Spacing) * check) + offset,
            bounds.Y + 2,
            glyph.Width, glyph.Height)
    End Function

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

End Class
End Namespace
