' Extends the DevExpress tree list with arrow-key and Enter navigation, a NodeClick event for cell
' clicks and leaf activation, and membership in a ucControlGroupController. OnMouseClick and
' OnKeyDown both raise NodeClick, so one handler serves mouse and keyboard. The
' ControlGroupController property keeps the tree registered with at most one controller at a time,
' and each focus gain is reported to FunctionKeysManager before the base handling.
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports Prinevia.EasyCore.WinForms.Components

<ToolboxItem(True)>
<ToolboxBitmap(GetType(DevExpress.XtraTreeList.TreeList))>
Public Class TreeList
    '   https://documentation.devexpress.com/WindowsForms/99221/GridControl-and-TreeList/Tree-List/Traverse-and-Search#how-to-handle-focusing-and-selecting-nodes-with-arrow-keys
    Inherits DevExpress.XtraTreeList.TreeList

    Public Event NodeClick(e As NodeClickEventArgs)
    ''' <summary>
    ''' Backing field for ControlGroupController; it is Nothing until a controller is assigned.
    ''' </summary>
    Private m_controlGroupController As ucControlGroupController = Nothing

    <ParenthesizePropertyName(True)>
    Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(value As ucControlGroupController)
            ' Setting Nothing detaches this tree from the current controller. A non-null value
            ' moves the tree to that controller.
            If value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            Else
                ' Reassigning the same controller skips both Remove and Add, so the tree is never
                ' added twice to one controller.
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
                    m_controlGroupController.Remove(Me)
                End If
                If m_controlGroupController IsNot value Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    Protected Overrides Sub OnMouseClick(e As Windows.Forms.MouseEventArgs)
        MyBase.OnMouseClick(e)
        ' CalcHitInfo maps the click point to a tree element; only a hit on a cell raises
        ' NodeClick, and any other hit type raises nothing.
        Dim hi As TreeListHitInfo = CalcHitInfo(e.Location)
        If hi.HitInfoType = HitInfoType.Cell Then
            RaiseEvent NodeClick(New NodeClickEventArgs With {.Node = hi.Node})
        End If
    End Sub
    ''' <summary>
    ''' KeyData includes modifier keys, so only plain Left, Right and Enter are handled here;
    ''' Shift+Left and similar combinations pass on unchanged.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(e As Windows.Forms.KeyEventArgs)
        Dim oCurrentNode As DevExpress.XtraTreeList.Nodes.TreeListNode = FocusedNode
        If oCurrentNode IsNot Nothing Then
            ' A node is current
            If e.KeyData = Keys.Left Then
                ' Pressed is the left arrow key
                If oCurrentNode.Expanded Then
                    ' The node is expanded
                    oCurrentNode.Expanded = False
                End If
                ' After the collapse, focus moves to the previous visible node; on the first node
                ' it stays where it is.
                If oCurrentNode.PrevVisibleNode IsNot Nothing Then
                    FocusedNode = oCurrentNode.PrevVisibleNode
                End If
                e.Handled = True
            ElseIf e.KeyData = Keys.Right Then
                ' Pressed is the right arrow key
                If Not (oCurrentNode.Expanded) Then
                    oCurrentNode.Expanded = True
                End If
                ' Because the node is expanded first, a node with children shows them and focus
                ' goes to its first child; a leaf instead moves focus to the next visible node.
                If oCurrentNode.HasChildren Then
                    ' The node has subnodes
                    FocusedNode = oCurrentNode.FirstNode
                ElseIf oCurrentNode.NextVisibleNode IsNot Nothing Then
                    FocusedNode = oCurrentNode.NextVisibleNode
                End If
                e.Handled = True
            ElseIf e.KeyData = Keys.Enter Then
                ' Pressed is the Enter key
                If oCurrentNode.HasChildren Then
                    'current node has child nodes
                    If Not (oCurrentNode.Expanded) Then
                        oCurrentNode.Expanded = True
                    End If
                    ' Enter on a parent expands it and descends like Right; on a leaf it raises
                    ' NodeClick with the focused node, the same event a cell click gives.
                    FocusedNode = oCurrentNode.FirstNode
                Else
                    'current node has no child nodes
                    RaiseEvent NodeClick(New NodeClickEventArgs With {.Node = oCurrentNode})
                End If
                e.Handled = True
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub
    Protected Overrides Sub OnGotFocus(e As EventArgs)
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub
    ''' <summary>
    ''' Carries the clicked or Enter-activated node; NodeClick passes only this object, without a
    ''' sender.
    ''' </summary>
    Public Class NodeClickEventArgs
        Inherits EventArgs
        Public Property Node As DevExpress.XtraTreeList.Nodes.TreeListNode
    End Class
End Class
