Namespace prjNegocios
    ''' <summary>
    ''' Reads go through ADODB recordsets opened on the data layer's connection string; a row is
    ''' picked out with the recordset's Filter, so no value is written into the SQL. Writes go
    ''' through SqlCommand with one parameter per value (@p0, @p1, ...).
    ''' </summary>
    Friend Module mdlDatos
        Friend Function fAbrirRS(ByVal pstrSQL As String, Optional ByVal pstrFiltro As String = "") As ADODB.Recordset
            Dim cn As New ADODB.Connection, rs As New ADODB.Recordset
            Try
                cn.Open(New TortebexInfoSystem.AccesoBD().Cadena)
                rs.Open(pstrSQL, cn)
                If pstrFiltro <> "" Then rs.Filter = pstrFiltro
                Return rs
            Catch ex As Exception
                Return Nothing
            Finally
                ' The rows are read into the recordset, so the connection is not needed after Open.
                cn.Close()
            End Try
        End Function

        ''' <summary>Runs one statement and returns its first value (the new id of an INSERT ... OUTPUT).</summary>
        Friend Function fEjecutar(ByVal pstrSQL As String, ByVal ParamArray pValores() As Object) As Object
            Using cn As New SqlConnection(New TortebexInfoSystem.AccesoBD().Cadena)
                cn.Open()
                Using cmd As New SqlCommand(pstrSQL, cn)
                    For i As Integer = 0 To pValores.Length - 1
                        ' A date never set (Date.MinValue) is stored as NULL.
                        If pValores(i) Is Nothing OrElse (TypeOf pValores(i) Is Date AndAlso pValores(i) = Date.MinValue) Then
                            cmd.Parameters.AddWithValue("@p" & i, DBNull.Value)
                        Else
                            cmd.Parameters.AddWithValue("@p" & i, pValores(i))
                        End If
                    Next
                    Return cmd.ExecuteScalar()
                End Using
            End Using
        End Function

        ''' <summary>An INSERT ... OUTPUT that fails returns 0, which the callers take as a failed save.</summary>
        Friend Function fInsertar(ByVal pstrSQL As String, ByVal ParamArray pValores() As Object) As Long
            Try
                Return CLng(fEjecutar(pstrSQL, pValores))
            Catch ex As Exception
                Return 0
            End Try
        End Function

        Friend Function fCampo(ByVal pRS As ADODB.Recordset, ByVal pstrCampo As String) As Object
            Dim v As Object = pRS.Fields(pstrCampo).Value
            If IsDBNull(v) Then Return Nothing
            Return v
        End Function

        ''' <summary>True when the recordset has a row for the filter; the caller then reads it.</summary>
        Friend Function fHayFila(ByVal pRS As ADODB.Recordset) As Boolean
            Return pRS IsNot Nothing AndAlso Not pRS.EOF
        End Function
    End Module
End Namespace
