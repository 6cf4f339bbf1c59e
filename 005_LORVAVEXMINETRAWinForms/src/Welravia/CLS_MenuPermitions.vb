' Saves menu permissions from a checked TreeView for a user, a position or a group. Each public
' method takes the first root node of the tree and hands it to a private method. That method
' flattens the node's descendants into a two-column table with GetNodeValues. It then passes the
' table, with the owner's key and a type flag, to the business-layer class of the same name held
' in _clsPermitions. Errors are shown in a message box, and the function then returns False.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.Windows.Forms
Namespace Welravia
Public Class CLS_MenuPermitions
    ''' <summary>
    ''' BUSINESS PERMITIONS
    ''' </summary>
    Private _clsPermitions As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions

    Sub New()
    End Sub
    ''' <summary>
    ''' SET USER PERMITION
    ''' </summary>
    Public Function SetMenuPermitions(ByVal User As CLS_USUARIO, ByVal Tree As TreeView) As Boolean
        Try
            ' Only the subtree under the first root node is saved; a tree with no nodes throws
            ' here, the Catch shows the message and the function returns False.
            Return Me.SetUserPermitions(User.Iniciales, Tree.Nodes(0))
        Catch ex As Exception
            MessageBox.Show(y.a(183352352) & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' SET POSITION PERMITION
    ''' </summary>
    Public Function SetPositionMenuPermitions(ByVal Position As CLS_PUESTO, ByVal Tree As TreeView) As Boolean
        Try
            Return Me.SetPositionPermitions(Position.Clave, Tree.Nodes(0))
        Catch ex As Exception
            MessageBox.Show(y.a(183352338) & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' SET GROUP PERMITIONS
    ''' </summary>
    Public Function SetGroupMenuPermitions(ByVal Group As CLS_GROUP, ByVal Tree As TreeView) As Boolean
        Try
            Return Me.SetGroupPermitions(Group.Clave, Tree.Nodes(0))
        Catch ex As Exception
            MessageBox.Show(y.a(183352389) & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' SET USER PERMITIONS
    ''' </summary>
    Private Function SetUserPermitions(ByVal IDUser As String, ByVal Node As TreeNode) As Boolean
        Try
            ' The user's initials serve as the key, and the type flag tells the business layer
            ' which kind of owner the rows belong to.
            _clsPermitions.SaveMenuPermitionTipo(IDUser, GetNodeValues(Node), CLS_MenuPermitionsInfo.eType.usuario)
            Return True
        Catch ex As Exception
            MessageBox.Show(y.a(183352505) & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Walks the subtree breadth first and adds one row per descendant, holding its Tag and Checked
    ''' state; the node passed in gets no row. For root R with children A and B, where A has child
    ''' A1, the rows come out A, B, A1. A Nothing node yields the two columns with no rows.
    ''' </summary>
    Private Function GetNodeValues(ByVal node As TreeNode) As DataTable
        Dim Table As New DataTable
        Table.Columns.Add(y.a(183251657))
        Table.Columns.Add(y.a(183251170))
        If node IsNot Nothing Then
            Dim que As New Queue(Of TreeNode)
            que.Enqueue(node)
            While que.Count > 0
                node = que.Dequeue
                For Each visit As TreeNode In node.Nodes
                    que.Enqueue(visit)
                    Table.Rows.Add(visit.Tag, visit.Checked)
                Next
            End While
        End If
        Return Table
    End Function
    ''' <summary>
    ''' SET POSITION PERMITIONS
    ''' </summary>
    Private Function SetPositionPermitions(ByVal PositionID As String, ByVal Node As TreeNode) As Boolean
        Try
            _clsPermitions.SaveMenuPermitionTipo(PositionID, GetNodeValues(Node), CLS_MenuPermitionsInfo.eType.puesto)
            Return True
        Catch ex As Exception
            MessageBox.Show(y.a(183352547) & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' SET GROUP PERMITIONS
    ''' </summary>
    Private Function SetGroupPermitions(ByVal GroupID As String, ByVal Node As TreeNode) As Boolean
        Try
            _clsPermitions.SaveMenuPermitionTipo(GroupID, GetNodeValues(Node), CLS_MenuPermitionsInfo.eType.grupo)
            Return True
        Catch ex As Exception
            MessageBox.Show(y.a(183352528) & ex.Message)
        End Try
    End Function

End Class
End Namespace
