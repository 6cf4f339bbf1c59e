Imports System.Data.SqlClient

Namespace Common.DataLayer.DataAccess.SQL

    ''' <summary>
    ''' Holds the description of one table column (its name, its SqlDbType, and whether it allows
    ''' nulls, is an identity column or is part of the primary key) as plain read/write properties
    ''' with no validation or linked behaviour, where FieldName starts as an empty string and the
    ''' other fields start at their type defaults (the first SqlDbType member and False).
    ''' </summary>
    Public Class SQLFieldStructureDefinition

#Region "Campos"

        Private _FieldName As String = String.Empty
        Private _FieldType As SqlDbType
        Private _IsNullable As Boolean
        Private _IsIdentity As Boolean
        Private _IsPrimaryKey As Boolean

#End Region

#Region "Propiedades"

        Public Property FieldName() As String
            Get
                Return _FieldName
            End Get
            Set(ByVal value As String)
                _FieldName = value
            End Set
        End Property

        Public Property FieldType() As SqlDbType
            Get
                Return _FieldType
            End Get
            Set(ByVal value As SqlDbType)

                _FieldType = value

            End Set
        End Property

        Public Property IsNullable() As Boolean
            Get
                Return _IsNullable
            End Get
            Set(ByVal value As Boolean)
                _IsNullable = value
            End Set
        End Property


        Public Property IsIdentity() As Boolean
            Get
                Return _IsIdentity
            End Get
            Set(ByVal Value As Boolean)
                _IsIdentity = Value
            End Set
        End Property

        Public Property IsPrimaryKey() As Boolean
            Get
                Return _IsPrimaryKey
            End Get
            Set(ByVal value As Boolean)
                _IsPrimaryKey = value
            End Set
        End Property

#End Region

    End Class

End Namespace
