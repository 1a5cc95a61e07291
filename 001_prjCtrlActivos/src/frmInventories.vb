''' <summary>
''' Registros de inventarios: the spare-parts stock-takes (tblDatosInv) and the parts listed in the
''' selected one (tblRefInv). From here a stock-take is created (frmCrearInventario), a part of it
''' adjusted (frmAjusteInv) and the parts' incidents applied (frminciref).
''' </summary>
Public Class frmInventories
    Dim AccesoSQL As New AccesoBD
    ''' <summary>
    ''' Folio whose parts are on screen; set only by cargarefacciones. tsbAjuste_Click copies it so
    ''' that the reload after an adjustment uses the folio selected at click time.
    ''' </summary>
    Dim folio As String = ""
    ''' <summary>
    ''' An empty idref means no part is selected. It is cleared on every reload of the part list and
    ''' set by Grid_RowEnter, so an adjustment can't target a part from a previous folio.
    ''' </summary>
    Dim idref As String = ""

    Private Sub frmInventories_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargainventarios()
    End Sub

    Private Function lfConsulta(ByVal sql As String, ByVal ParamArray prm() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlClient.SqlCommand(sql, AccesoSQL.CadenaSQL())
            ' Parameters arrive as alternating name/value pairs, so ("@folio", 5) adds one
            ' parameter. The loop stops at Length - 2, so a trailing name with no value is
            ' ignored.
            For i As Integer = 0 To prm.Length - 2 Step 2
                cmd.Parameters.AddWithValue(prm(i), prm(i + 1))
            Next
            Using sda As New SqlClient.SqlDataAdapter(cmd)
                ' Fill opens the connection from CadenaSQL if it is closed and closes it again
                ' afterwards.
                sda.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    Private Sub cargainventarios()
        Try
            dgvInventarios.DataSource = lfConsulta("SELECT idDatosInv AS Folio, descripcion AS Descripcion, fechaInicio AS Fecha_Inicio, IIF(estatus = 1, 'ABIERTO', 'CERRADO') AS Estatus, noRefacciones AS Refacciones FROM tblDatosInv ORDER BY idDatosInv DESC")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' With no stock-takes, RowEnter never fires, so the parts grid is reloaded here with an
        ' empty folio. That also resets folio and idref.
        If dgvInventarios.Rows.Count = 0 Then cargarefacciones("")
    End Sub

    Private Sub cargarefacciones(ByVal fol As String)
        folio = fol
        idref = ""
        Dim _sql As String = " SELECT idref, tblrelacion.clave, tblrelacion.descripcion, serie, no_inventario, nombre_condicion, tblPosiciones.nombre AS posicion, IIF(leido = 1, 'SI', 'NO') AS Leido"
        _sql &= " FROM tblRefInv INNER JOIN tblRefacciones ON idrefacciones = idref"
        _sql &= " INNER JOIN tblrelacion ON idrelacion = idrel"
        _sql &= " LEFT JOIN tblCondiciones ON idcondiciones = idcondicion"
        _sql &= " LEFT JOIN tblPosiciones ON idposiciones = idalmacen"
        _sql &= " WHERE tblRefInv.folio = @folio"
        Try
            ' Val turns a non-numeric or empty folio into 0 instead of throwing.
            Grid.DataSource = lfConsulta(_sql, "@folio", CInt(Val(fol)))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        lblTotal.Text = "Total: " & Grid.Rows.Count
    End Sub

    Private Sub dgvInventarios_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInventarios.RowEnter
        Try
            ' Errors are swallowed, for example while the grid is being rebound and the Folio cell
            ' is not available yet.
            cargarefacciones(dgvInventarios.Rows(e.RowIndex).Cells("Folio").Value.ToString)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        Try
            idref = Grid.Rows(e.RowIndex).Cells("idref").Value.ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Dim f As New frmCrearInventario
        f.MdiParent = Me.MdiParent
        ' The list reloads whenever the creation window closes, whether or not a stock-take was
        ' saved.
        AddHandler f.FormClosed, Sub() cargainventarios()
        f.Show()
    End Sub

    Private Sub tsbAjuste_Click(sender As Object, e As EventArgs) Handles tsbAjuste.Click
        If idref.Length = 0 Then
            MessageBox.Show("Seleccione una refacción del inventario")
            Exit Sub
        End If
        Dim f As New frmAjusteInv
        f.idref = idref
        f.multiple = False
        f.MdiParent = Me.MdiParent
        Dim fol As String = folio
        ' The lambda captures the local copy, not the field, which changes when another stock-take
        ' row is entered before the window closes.
        AddHandler f.FormClosed, Sub() cargarefacciones(fol)
        f.Show()
    End Sub

    Private Sub tsbIncidencias_Click(sender As Object, e As EventArgs) Handles tsbIncidencias.Click
        Dim f As New frminciref
        f.MdiParent = Me.MdiParent
        f.Show()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
