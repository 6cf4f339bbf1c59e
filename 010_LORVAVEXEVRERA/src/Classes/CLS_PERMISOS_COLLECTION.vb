' Keeps CLS_PERMISOS objects in an ArrayList behind a typed indexer, and the ICollection members
' pass straight through to that list. The two shared factories build one collection per job
' position or per user. Each factory reads every row of CLS_SISTEMA.GetAllSistemas_ and adds the
' CLS_PERMISOS returned for that system. GetIndexByID_ later finds an entry by its Sistema value.
Option Explicit On
Imports LORVAVEX.EVRERA.BD
Namespace Classes
    Public Class CLS_PERMISOS_COLLECTION
        Implements System.Collections.ICollection
        Private myCol As New ArrayList
        Default Public Property Item(ByVal index As Integer) As CLS_PERMISOS
            Get
                Return myCol(index)
            End Get
            Set
                myCol(index) = Value
            End Set
        End Property

        Public Sub Add(mPERMISOS As CLS_PERMISOS)

            myCol.Add(mPERMISOS)

        End Sub
        Public Sub Remove(mPERMISOS As CLS_PERMISOS)

            myCol.Remove(mPERMISOS)

        End Sub
        Public Sub RemoveAt(index As Integer)
            myCol.RemoveAt(index)
        End Sub
        ReadOnly Property Count() As Integer Implements ICollection.Count
            Get
                Return myCol.Count
            End Get
        End Property
        ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
            Get
                Return False
            End Get
        End Property
        ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
            Get
                ' Locking on SyncRoot locks this wrapper object, not the inner ArrayList.
                Return Me
            End Get
        End Property

        Public Sub Clear()
            myCol.Clear()
        End Sub
        Public Function IndexOf(ByVal mPERMISOS As CLS_PERMISOS) As Integer
            Return myCol.IndexOf(mPERMISOS)
        End Function
        ''' <summary>
        ''' Fills consecutive slots from index onward, so 3 items with index 2 land in slots 2, 3
        ''' and 4; an array too short throws partway, leaving the earlier slots already written.
        ''' </summary>
        Public Sub CopyTo(ByVal [array] As Array, ByVal index As Integer) Implements ICollection.CopyTo
            Dim position As Integer = index
            For Each o As Object In myCol
                [array].SetValue(o, position)
                position = position + 1
            Next
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return myCol.GetEnumerator
        End Function

        ''' <summary>
        ''' Linear scan that returns the first position whose Sistema equals nID, or -1 when none
        ''' match. An entry that is Nothing or not a CLS_PERMISOS throws inside the Try, which also
        ''' yields -1.
        ''' </summary>
        Public Function GetIndexByID_(ByVal nID As Integer) As Integer

            Dim nIndex As Integer = -1

            Try
                Dim nLastIndex As Integer = myCol.Count - 1
                For iIndex As Integer = 0 To nLastIndex
                    If CType(myCol(iIndex), CLS_PERMISOS).Sistema = nID Then
                        nIndex = iIndex
                        Return nIndex
                    End If
                Next
                Return nIndex
            Catch
            End Try

            Return -1

        End Function

        Public Shared Function GetPuestoPermisosCollection_(ByVal nIdPuesto As Integer) As CLS_PERMISOS_COLLECTION

            Try
                Dim mCol As New CLS_PERMISOS_COLLECTION
                Dim dtSistemas As DataTable = CLS_SISTEMA.GetAllSistemas_()
                ' A Nothing systems table yields an empty collection, not Nothing.
                If dtSistemas IsNot Nothing Then
                    For Each dr As DataRow In dtSistemas.Rows
                        ' One entry is added per system row, in row order, even when the lookup
                        ' returns Nothing.
                        Dim mPERMISOS As CLS_PERMISOS = CLS_PERMISOS.GetPermisosByPuestoAndSystem_(CInt(dr("SYSTEM_ID_COLUMN")), nIdPuesto)
                        mCol.Add(mPERMISOS)
                    Next
                End If
                Return mCol
            Catch
            End Try

            ' Reached only after a swallowed exception, such as a missing SYSTEM_ID_COLUMN or a
            ' value CInt cannot convert.
            Return Nothing

        End Function

        Public Shared Function GetUserPermisosCollection_(ByVal nIdUser As Integer) As CLS_PERMISOS_COLLECTION

            Try
                Dim dtSistemas As DataTable = CLS_SISTEMA.GetAllSistemas_()
                Dim mCol As New CLS_PERMISOS_COLLECTION
                If dtSistemas IsNot Nothing Then
                    For Each dr As DataRow In dtSistemas.Rows
                        ' Same per-system build as the position factory, but it looks up
                        ' permissions by user.
                        Dim mPERMISOS As CLS_PERMISOS = CLS_PERMISOS.GetPermisosByUserAndSystem_(CInt(dr("SYSTEM_ID_COLUMN")), nIdUser)
                        mCol.Add(mPERMISOS)
                    Next
                End If
                Return mCol
            Catch
            End Try

            Return Nothing

        End Function
    End Class
End Namespace
