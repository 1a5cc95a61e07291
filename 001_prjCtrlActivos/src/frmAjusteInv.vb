Imports System.Data.SqlClient

''' <summary>
''' Applies an inventory adjustment to one spare-part record. The record is identified by idref, and
''' the adjustment is either a write-off (BAJA) or an exit (SALIDA) with delivery details. The
''' caller sets idref, and optionally multiple, before the form loads.
''' </summary>
Public Class frmAjusteInv
    ''' <summary>
    ''' Concatenated unquoted into the WHERE clauses, so it must hold numeric text for the SQL to
    ''' parse.
    ''' </summary>
    Public idref As String = ""
    ''' <summary>
    ''' Read only by Baja; when True, Baja skips its update and just closes the form.
    ''' </summary>
    Public multiple As Boolean = False
    Private Sub frmAjusteInv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carga()
        cboTipoAjuste.Items.Add("BAJA")
        cboTipoAjuste.Items.Add("SALIDA")
        ' These enabled states match the BAJA branch of cboTipoAjuste_SelectedIndexChanged, so the
        ' form opens ready for a write-off.
        cboDestino.Enabled = False
        cboDestino.Enabled = False
        cboCondicion.Enabled = False
        cboEmpresa.Enabled = False
        txtGuia.Enabled = False
        txtFolio.Enabled = False
        txtComentarios.Enabled = False
        CheckBox1.Enabled = False
        txtObservaciones.Enabled = True
    End Sub

    ''' <summary>
    ''' Each catalog query has its own Try, so if one load fails, the other combos still fill and
    ''' that combo stays empty.
    ''' </summary>
    Private Sub carga()
        Try
            Dim lsConsultaSQL As String = "  Select idorigenes, nombre_origen from tblorigenes order by nombre_origen asc;"
            lfCargarCatalogoIDConsulta(cboDestino, "idorigenes", "nombre_origen", lsConsultaSQL)
        Catch ex As Exception

        End Try
        Try

            Dim lsConsultaSQL As String = "  Select idcondiciones, nombre_condicion from tblCondiciones order by nombre_condicion asc;"
            lfCargarCatalogoIDConsulta(cboCondicion, "idcondiciones", "nombre_condicion", lsConsultaSQL)
        Catch ex As Exception

        End Try
        Try
            Dim lsConsultaSQL As String = "  Select idEmpresas_entrega, nombre_empresa_entrega from tblEmpresas_entrega order by nombre_empresa_entrega asc;"
            lfCargarCatalogoIDConsulta(cboEmpresa, "idEmpresas_entrega", "nombre_empresa_entrega", lsConsultaSQL)
        Catch ex As Exception

        End Try

        cboTipoAjuste.SelectedText = "BAJA"

    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click

        ' Any text other than the two listed items does nothing, and the form stays open.
        If cboTipoAjuste.Text = "BAJA" Then
            Baja()
        ElseIf cboTipoAjuste.Text = "SALIDA" Then
            Salida()
        End If

    End Sub
    Private Sub Baja()
        ' Only a No answer stops the process; Yes continues to the update.
        Dim result As Integer = MessageBox.Show("Está seguro de mandar a baja estas refacciones?", "TortebexTrack Ajuste de inventario", MessageBoxButtons.YesNo)
        If result = DialogResult.Cancel Then
            MessageBox.Show("Cancel pressed")
        ElseIf result = DialogResult.No Then
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
        ' Looks up the BAJA condition id by name at run time, then inserts it unquoted into the
        ' update below.
        Dim Estado_csd As String = getdato2("Select idcondiciones as dato FROM tblCondiciones where nombre_condicion = 'BAJA'", "dato")
        If multiple = False Then
            ' Single quotes are doubled so an apostrophe in the observations stays inside the SQL
            ' string literal.
            Dim lsConsultaSQL As String = pfExecQuery("update tblrefacciones set idcondicion = " & Estado_csd & ", detalles_baja = '" & txtObservaciones.Text.Replace("'", "''") & "' where idrefacciones = " & idref, Nothing)
        End If


        Me.Close()
    End Sub
    Private Sub Salida()
        Dim lsConsultaSQL As String = ""

        ' Sets estado_ref to 6 on every exit, whatever CheckBox2 says, and does so before any
        ' salidas row is written.
        lsConsultaSQL = "update tblrefacciones set estado_ref=6 where idrefacciones = " & idref
        lsConsultaSQL = pfExecQuery(lsConsultaSQL, Nothing)

        ' When CheckBox2 is checked, only the state change above happens; its handler also
        ' disables the delivery fields for that case.
        If CheckBox2.Checked = False Then
            lsConsultaSQL = "  insert into tblSalidas_salas(idrefa,guia,idempresa,fecha,comentarios,motivo,idsolicitud,idcondicion_salida,iddestino,folio,iscancel)"
            ' motivo is stored empty and idsolicitud and iscancel as 0. Val turns an empty or
            ' non-numeric folio into 0. For example, guide text O'Neil is written as 'O''Neil'.
            lsConsultaSQL = lsConsultaSQL & " values(" & idref & ",'" & txtGuia.Text.Replace("'", "''") & "'," & cboEmpresa.SelectedValue.ToString & "," & pfFechaSQL(Now) & ",'" & txtComentarios.Text.Replace("'", "''") & "','',0," & cboCondicion.SelectedValue & "," & cboDestino.SelectedValue & "," & Val(txtFolio.Text) & ",0)"
            lsConsultaSQL = pfExecQuery(lsConsultaSQL, Nothing)
        End If
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub cboTipoAjuste_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoAjuste.SelectedIndexChanged
        ' Contains rather than equality is used, so any item text including BAJA or SALIDA selects
        ' that layout.
        If cboTipoAjuste.Text.Contains("BAJA") Then
            cboDestino.Enabled = False
            cboDestino.Enabled = False
            cboCondicion.Enabled = False
            cboEmpresa.Enabled = False
            txtGuia.Enabled = False
            txtFolio.Enabled = False
            txtComentarios.Enabled = False
            CheckBox1.Enabled = False
            txtObservaciones.Enabled = True
        ElseIf cboTipoAjuste.Text.Contains("SALIDA") Then
            cboDestino.Enabled = True
            cboDestino.Enabled = True
            cboCondicion.Enabled = True
            cboEmpresa.Enabled = True
            txtGuia.Enabled = True
            txtFolio.Enabled = True
            txtComentarios.Enabled = True
            txtObservaciones.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Toggles only the delivery fields; CheckBox1 and txtObservaciones keep whatever state the
    ''' adjustment type gave them.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            cboDestino.Enabled = False
            cboCondicion.Enabled = False
            cboEmpresa.Enabled = False
            txtGuia.Enabled = False
            txtFolio.Enabled = False
            txtComentarios.Enabled = False
        Else
            cboDestino.Enabled = True

            cboCondicion.Enabled = True
            cboEmpresa.Enabled = True
            txtGuia.Enabled = True
            txtFolio.Enabled = True
            txtComentarios.Enabled = True
        End If
    End Sub
End Class
