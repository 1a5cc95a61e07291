''' <summary>
''' Every time the tag chosen in BienesDuplicados was found registered in another unit
''' (tblDuplicados): when, by which unit, the unit that holds it, and whether it was attended.
''' </summary>
Public Class BienesDup
    Dim AccesoSQL As New AccesoBD
    Dim mTag As String = ""

    ''' <summary>
    ''' Setting the tag reloads the list, so the open window follows each new choice.
    ''' </summary>
    Public Property Tag_ As String
        Get
            Return mTag
        End Get
        Set(ByVal value As String)
            mTag = value
            cargagrid()
        End Set
    End Property

    Private Sub cargagrid()
        Dim _sql As String = " SELECT tblDuplicados.TAG, fecha AS Fecha_Registro, IDUNE.NombreUN AS UnidadNegocioEncontrado, IDUNR.NombreUN AS UnidadNegocioOrigen, isatendido AS Atendido, isaplicado AS Aplicado"
        _sql &= " FROM tblDuplicados"
        _sql &= " LEFT JOIN tblUnidadNegocio as IDUNE on tblDuplicados.idUnidadNegocio = IDUNE.idUnidadNegocio"
        _sql &= " LEFT JOIN tblUnidadNegocio as IDUNR on tblDuplicados.idUNRegistrado = IDUNR.idUnidadNegocio"
        _sql &= " WHERE tblDuplicados.TAG = @tag ORDER BY fecha DESC"
        Dim dt As New DataTable
        Try
            Using cmd As New SqlClient.SqlCommand(_sql, AccesoSQL.CadenaSQL())
                cmd.Parameters.AddWithValue("@tag", mTag)
                Using sda As New SqlClient.SqlDataAdapter(cmd)
                    sda.Fill(dt)
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        dgrdBienes.DataSource = dt
        Me.Text = "Log del bien " & mTag
        lblTot.Text = "Total: " & dt.Rows.Count
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
