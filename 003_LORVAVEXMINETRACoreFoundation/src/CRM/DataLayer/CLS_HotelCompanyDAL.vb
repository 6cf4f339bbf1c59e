' Builds and runs the query that lists the companies authorised for one hotel, joining a company
' book, the hotel-company relation table and a client book. Which books to use, and which client
' column to match, come from the Front general configuration, so GetLocalHotelCompanies depends on
' that configuration and on GetHeaderTableName resolving both book ids.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer

Namespace CRM.DataLayer
Public Class CLS_HotelCompanyDAL

    ''' <summary>
    ''' Obtiene las empresas que estan relacionadas con un hotel
    ''' </summary>
    ''' <param name="HotelId">Id del hotel</param>
    ''' <returns>Datatable con los datos</returns>
    ''' <remarks></remarks>
    Public Shared Function GetLocalHotelCompanies(ByVal HotelId As Integer) As DataTable
        Dim dtData As DataTable = Nothing
        Try
            ' Zero or negative ids are rejected before any configuration is read.
            If HotelId > 0 Then
                ' This is the Front layer's configuration class, not the CRM class of the same
                ' name.
                Dim GeneralConfig As LORVAVEX.MINETRA.CoreFoundation.Front.EntityObjects.CLS_GeneralConfigInfo = LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer.CLS_GeneralConfigDAL.GetEntityObject
                Dim CRMCompanies As String = GetHeaderTableName(GeneralConfig.Tab_EstBookId)
                Dim CRMClientsBook As String = GetHeaderTableName(GeneralConfig.Tabcia73BookId)
                ' Both table names must resolve; if either is empty, nothing is queried and the
                ' method throws.
                If Not String.IsNullOrEmpty(CRMCompanies) AndAlso Not String.IsNullOrEmpty(CRMClientsBook) Then
                    Dim SQLQuery As New StringBuilder()
                    SQLQuery.Append(String.Format("SELECT {0}.*, {1}.*, {2}.* ", CRMCompanies, CLS_HotelCompanyRelationDAL.BookName, CRMClientsBook))
                    ' Companies join the relation table on Clave = ClaveHotel. The relation table
                    ' is named by its book name CRM_RelHotel as it stands, not through
                    ' GetHeaderTableName.
                    SQLQuery.Append(String.Format(" FROM {0} INNER JOIN {1} ON {0}.{2} = {1}.{3}", CRMCompanies, CLS_HotelCompanyRelationDAL.BookName, "Clave", CLS_HotelCompanyRelationDAL.CompanyCodeField))
                    ' The client book is matched on whatever column name CtInd73 holds in the
                    ' configuration.
                    SQLQuery.Append(String.Format(" INNER JOIN {0} ON {1}.{2} = {0}.{3}", CRMClientsBook, CLS_HotelCompanyRelationDAL.BookName, CLS_HotelCompanyRelationDAL.HotelIdField, GeneralConfig.CtInd73))
                    SQLQuery.Append(String.Format(" WHERE {0}.{1} = {2}", CLS_HotelCompanyRelationDAL.BookName, CLS_HotelCompanyRelationDAL.HotelIdField, HotelId))
                    ' The doubled braces are String.Format escapes that produce the ODBC escape
                    ' {fn NVL(...,0)}, so a null AutorizaHotel counts as 0 and is excluded. For
                    ' HotelId 5 the tail reads WHERE CRM_RelHotel.IdHotel = 5 AND {fn
                    ' NVL(t.AutorizaHotel,0)} = 1, where t is the resolved company table.
                    SQLQuery.Append(String.Format(" AND {{fn NVL({0}.{1},0)}} = {2}", CRMCompanies, "AutorizaHotel", 1))
                    SQLQuery.Append(";")
                    dtData = SQLDisconectedSchema.ExecuteDatatable(SQLQuery.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla a la cual se le hace la consulta: {0}, por lo tanto no se regresan datos", "CRM_Estructura"))
                End If
            Else
                Throw New Exception("No se especificó un id válido de hotel")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener las empresas relacionadas de manera local: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return dtData
    End Function

End Class
End Namespace
