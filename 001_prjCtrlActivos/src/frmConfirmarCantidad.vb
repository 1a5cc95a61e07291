''' <summary>
''' Confirms how many pieces of a lot frmControlXLote moves: from the main warehouse to a secondary
''' one (disp 0, warehouse picked in cbAlmacen) or back from the secondary warehouse almSec (disp 1).
''' Only that many rows of tblRefacciones change, so a partly moved lot lists as two lots.
''' </summary>
Public Class frmConfirmarCantidad
    Dim AccesoSQL As New AccesoBD
    ''' <summary>Secondary warehouse the lot is in; 0 when it is in the main warehouse.</summary>
    Public almSec As Integer = 0
    ''' <summary>disponible value the moved pieces get.</summary>
    Public disp As Integer = 0
    ''' <summary>Position (tblPosiciones.nombre) of the lot.</summary>
    Public posicion As String = ""

    Private Sub frmConfirmarCantidad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lfCargarCatalogoID(cbAlmacen, "idposiciones", "nombre", "tblPosiciones")
        If almSec <> 0 Then cbAlmacen.SelectedValue = almSec
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim alm As Object = almSec
        If disp = 0 Then alm = cbAlmacen.SelectedValue
        If alm Is Nothing Then
            MessageBox.Show("Seleccione el almacén secundario")
            Exit Sub
        End If
        Dim _sql As String = "UPDATE tblRefacciones SET disponible = @disp, alm_secundario = @alm WHERE idrefacciones IN ("
        _sql &= " SELECT TOP (@cantidad) idrefacciones FROM tblRefacciones"
        _sql &= " INNER JOIN tblrelacion ON idrelacion = idrel"
        _sql &= " INNER JOIN tblPosiciones ON idposiciones = idalmacen"
        _sql &= " WHERE tblrelacion.clave = @clave AND tblPosiciones.nombre = @posicion AND tblrelacion.llevaserie = 0 AND idcondicion IN (2,6)"
        _sql &= " AND disponible = @origen AND (@origen = 1 OR alm_secundario = @alm))"
        Dim movidas As Integer
        Try
            Using cmd As New SqlClient.SqlCommand(_sql, AccesoSQL.CadenaSQL())
                cmd.Parameters.AddWithValue("@disp", disp)
                cmd.Parameters.AddWithValue("@origen", 1 - disp)
                cmd.Parameters.AddWithValue("@alm", alm)
                cmd.Parameters.AddWithValue("@cantidad", CInt(nudCantidad.Value))
                cmd.Parameters.AddWithValue("@clave", txtClave.Text)
                cmd.Parameters.AddWithValue("@posicion", posicion)
                cmd.Connection.Open()
                movidas = cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al mover las refacciones: " & ex.Message)
            Exit Sub
        End Try
        MessageBox.Show("Refacciones movidas: " & movidas)
        My.Forms.frmControlXLote.llenaGrid()
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
