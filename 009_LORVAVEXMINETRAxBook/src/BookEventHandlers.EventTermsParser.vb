' Splits a loosely formatted term string into key, caption and value lists plus an optional title,
' by scanning and cutting the text in stages. Keys are fragments running from TokenInicioEtiqueta
' to TokenInicioValor. They are removed first, and values, fragments from TokenFinValor to
' TokenFinEtiqueta, are read from what is left. The remaining words become captions, and any
' residue after removing them becomes the title.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Common

Imports System.Collections
Imports LORVAVEX.MINETRA.BusinessLayer
Imports LORVAVEX.MINETRA.xBook.WSConsultaCiudadano
Imports System.ServiceModel


Partial Public Class BookEventHandlers
#Region "Capacidad Candidato - 5.2.2.4"

    ''' <summary>
    ''' Returns Nothing for null or blank input. Otherwise all three lists are present, possibly
    ''' empty, and each is filled on its own, so nothing pairs them by index. Errors are rethrown
    ''' carrying only the original message.
    ''' </summary>
    Private Shared Function ParseEventTerms(ByVal S_JSON As String) As Hashtable
        Dim C_Respuesta As Hashtable = Nothing
        Try
            Dim S_LineaExtraida As String = String.Empty
            Dim L_Extrayendo As Boolean = False

            Dim L_Etiquetas As List(Of String) = New List(Of String)
            Dim L_Llaves As List(Of String) = New List(Of String)
            Dim L_Valores As List(Of String) = New List(Of String)

            Dim S_Caracter As String = String.Empty
            Dim I_Posicion As Integer = 0

            If (S_JSON Is Nothing) OrElse (String.IsNullOrEmpty(S_JSON.Trim)) Then
                Return C_Respuesta
            End If

            Dim L_Resultados As Hashtable = New Hashtable
            L_Resultados.Add(StringTable.Campo_Key, L_Llaves)
            L_Resultados.Add(StringTable.Campo_Caption, L_Etiquetas)
            L_Resultados.Add(StringTable.Campo_Value, L_Valores)

            While I_Posicion < S_JSON.Length
                S_Caracter = S_JSON(I_Posicion)

                If S_Caracter = StringTable.TokenInicioEtiqueta Then
                    L_Extrayendo = True
                End If

                If L_Extrayendo Then
                    S_LineaExtraida += S_Caracter
                    ' A key fragment is dropped when TokenFinValor or a second TokenInicioEtiqueta
                    ' appears before TokenInicioValor closes it.
                    If (S_Caracter = StringTable.TokenInicioEtiqueta AndAlso S_LineaExtraida <> StringTable.TokenInicioEtiqueta) OrElse (S_Caracter = StringTable.TokenFinValor) Then
                        L_Extrayendo = False
                        S_LineaExtraida = String.Empty
                    End If

                    If S_Caracter = StringTable.TokenInicioValor Then
                        L_Extrayendo = False
                        If S_LineaExtraida.Trim <> StringTable.TokenDobleComillaSimple Then
                            L_Llaves.Add(S_LineaExtraida)
                        End If
                        S_LineaExtraida = String.Empty
                    End If
                End If

                I_Posicion += 1
            End While
            ' A key fragment still open at the end of the input is discarded, unlike an unclosed
            ' value below.
            If L_Extrayendo Then
                L_Extrayendo = False
                S_LineaExtraida = String.Empty
            End If
            Dim I_Loop1 As Integer
            ' Each key is cut from S_JSON with its tokens intact, then stored without them. For
            ' example, TokenInicioEtiqueta, ab, TokenInicioValor is stored as ab. Replace cuts
            ' every occurrence of the fragment.
            For I_Loop1 = 0 To L_Llaves.Count - 1
                S_JSON = S_JSON.Replace(L_Llaves.Item(I_Loop1), String.Empty)
                L_Llaves.Item(I_Loop1) = L_Llaves.Item(I_Loop1).Replace(StringTable.TokenInicioEtiqueta, String.Empty).Replace(StringTable.TokenInicioValor, String.Empty)
            Next


            ' This second pass reads only what the key removal left.
            For Each S_Caracter In S_JSON
                If S_Caracter = StringTable.TokenFinValor Then
                    L_Extrayendo = True
                End If

                If L_Extrayendo Then
                    S_LineaExtraida += S_Caracter
                    If (S_Caracter = StringTable.TokenInicioEtiqueta) OrElse (S_Caracter = StringTable.TokenInicioValor) OrElse (S_Caracter = StringTable.TokenFinValor AndAlso S_LineaExtraida <> StringTable.TokenFinValor) Then
                        L_Extrayendo = False
                        S_LineaExtraida = String.Empty
                    End If

                    If S_Caracter = StringTable.TokenFinEtiqueta Then
                        L_Extrayendo = False
                        If S_LineaExtraida.Trim <> StringTable.TokenFinValor Then
                            L_Valores.Add(S_LineaExtraida)
                        End If
                        S_LineaExtraida = String.Empty
                    End If
                End If
            Next
            ' A value fragment still open at the end of the input is kept, trimmed.
            If L_Extrayendo Then
                L_Extrayendo = False
                L_Valores.Add(S_LineaExtraida.Trim)
                S_LineaExtraida = String.Empty
            End If

            ' Only TokenFinValor is stripped from stored values, so the closing TokenFinEtiqueta
            ' captured with each value stays in its entry.
            For I_Loop1 = 0 To L_Valores.Count - 1
                S_JSON = S_JSON.Replace(L_Valores.Item(I_Loop1), String.Empty)
                L_Valores.Item(I_Loop1) = L_Valores.Item(I_Loop1).Replace(StringTable.TokenFinValor, String.Empty)
            Next

            ' Words that still hold one of the three tokens are not captions, and they stay in the
            ' text that becomes the title.
            S_JSON = S_JSON.Trim
            Dim L_Separadores As String() = S_JSON.Split(" "c)
            For Each S_Separador As String In L_Separadores
                If Not String.IsNullOrEmpty(S_Separador.Trim) AndAlso Not S_Separador.Contains(StringTable.TokenInicioEtiqueta) AndAlso Not S_Separador.Contains(StringTable.TokenInicioValor) AndAlso Not S_Separador.Contains(StringTable.TokenFinValor) Then L_Etiquetas.Add(S_Separador.Trim)
            Next

            For I_Loop1 = 0 To L_Etiquetas.Count - 1
                S_JSON = S_JSON.Replace(L_Etiquetas.Item(I_Loop1), String.Empty)
                L_Etiquetas.Item(I_Loop1) = L_Etiquetas.Item(I_Loop1)
            Next
            ' Campo_Title is added only when residue remains, so callers must test for the key.
            If Not String.IsNullOrEmpty(S_JSON.Trim) Then L_Resultados.Add(StringTable.Campo_Title, S_JSON.Trim)
            C_Respuesta = L_Resultados
        Catch ex As Exception
            Throw New Exception(String.Format("No se pudo obtener la funcion del paramtro. | {0}", ex.Message))
        End Try
        Return C_Respuesta
    End Function



#End Region


End Class
