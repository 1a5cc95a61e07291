Imports prjNegocios
Imports VB = Microsoft.VisualBasic

''' <summary>
''' The custody receipts of one employee, chosen by area, department and name. From here a receipt
''' is created or changed (frmAgregarResguardo) and received or handed over to another employee
''' (frmRecepcionDeResguardo, which reloads this list when it saves).
''' </summary>
Partial Friend Class frmResguardos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only areas are loaded at start. Departments, employees and receipts fill in as each combo
    ''' above them is picked.
    ''' </summary>
    Private Sub frmResguardos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call pfCargarComboCat(cboAreas, eCatalogo.eiArea, "")
    End Sub

    Private Sub cboAreas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAreas.SelectedIndexChanged
        ' The employee list is emptied when the area changes, so it never shows people from the
        ' previous area.
        cboFuncionario.Items.Clear()
        ' Each combo item ends with its Id in its last five characters. An item ending "   12"
        ' gives 12, and that area's departments are loaded.
        Call pfCargarComboCat(cboDepartamento, eCatalogo.eiDepartamentos, Val(VB.Right(cboAreas.SelectedItem, 5)))
    End Sub

    Private Sub cboDepartamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartamento.SelectedIndexChanged
        ' The department Id is read the same way, from the last five characters of the item, to
        ' load its employees.
        Call pfCargarComboCat(cboFuncionario, eCatalogo.eiFuncionarios, Val(VB.Right(cboDepartamento.SelectedItem, 5)))
    End Sub

    Private Sub cboFuncionario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncionario.SelectedIndexChanged
        plCargarResguardos(lfIdFuncionario())
    End Sub

    Private Function lfIdFuncionario() As Long
        ' 0 means no employee is picked. plCargarResguardos and cmdNuevo_Click stop on it.
        If cboFuncionario.SelectedItem Is Nothing Then Return 0
        Return Val(VB.Right(cboFuncionario.SelectedItem, 5))
    End Function

    Private Function lfIdResguardo() As Long
        If grdResguardos.CurrentRow Is Nothing Then Return 0
        Return Val(grdResguardos.CurrentRow.Cells(0).Value)
    End Function

    ''' <summary>Lists the employee's receipts, newest first.</summary>
    Public Sub plCargarResguardos(ByVal plngIdFuncionario As Long)
        Dim oRes As New cResguardos, rs As ADODB.Recordset
        ' The grid is cleared before the Id check, so a 0 Id leaves it empty instead of showing
        ' another employee's receipts.
        grdResguardos.Rows.Clear()
        If plngIdFuncionario = 0 Then Exit Sub
        oRes.IdFuncionario = plngIdFuncionario
        rs = oRes.pcfBuscarRS(0, True)
        If rs Is Nothing Then Exit Sub
        Do While Not rs.EOF
            ' Choose is 1-based, hence the + 1. State 0 shows "Activo", 1 "Por Recibir Cancelado",
            ' 2 "Recibido", 3 "Cancelado" and 4 "Por Recibir", and any other value gives Nothing.
            grdResguardos.Rows.Add(Val(pfCampo(rs, "resIdResguardo")), pfCampo(rs, "resDescripcion"), pfCampo(rs, "resFechaEnt"),
                                   Choose(Val(pfCampo(rs, "resEstado")) + 1, "Activo", "Por Recibir Cancelado", "Recibido", "Cancelado", "Por Recibir"),
                                   IIf(pfCampo(rs, "resImpreso") = True, "Impreso", "No Impreso"))
            rs.MoveNext()
        Loop
    End Sub

    ''' <summary>A new receipt is numbered after the employee's newest one, as "Resguardo - N".</summary>
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Dim oRes As New cResguardos, rs As ADODB.Recordset, strDesc As String
        If lfIdFuncionario() = 0 Then Exit Sub
        oRes.IdFuncionario = lfIdFuncionario()
        rs = oRes.pcfBuscarRS(0, True)
        strDesc = "Resguardo - 1"
        ' Only the first row, the newest receipt, is read. With no receipts the name stays
        ' "Resguardo - 1".
        If rs IsNot Nothing AndAlso Not rs.EOF Then
            strDesc = pfCampo(rs, "resDescripcion")
            ' The number is taken from the text after the last space. "Resguardo - 7" gives 7, so
            ' the new name is "Resguardo - 8", and a description without a trailing number gives 0
            ' and "Resguardo - 1".
            strDesc = "Resguardo - " & Val(VB.Right(strDesc, Len(strDesc) - InStrRev(strDesc, " "))) + 1
        End If
        Dim frm As New frmAgregarResguardo
        plPrepararResguardo(frm)
        frm.lblResguardo.Text = strDesc
        ' lblModificado is "0" here and "1" in cmdModificar_Click, which is how
        ' frmAgregarResguardo receives the two uses apart.
        frm.lblModificado.Text = "0"
        frm.ShowDialog()
        ' Each use gets a fresh frmAgregarResguardo that is disposed after its modal run. The list
        ' is then reloaded to show what was saved.
        frm.Dispose()
        plCargarResguardos(lfIdFuncionario())
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If lfIdResguardo() = 0 Then Exit Sub
        Dim frm As New frmAgregarResguardo
        plPrepararResguardo(frm)
        frm.lblModificado.Text = "1"
        ' The grids are sized before plCargarDetalle fills them with the selected receipt's Id and
        ' description.
        frm.plDimensionarGrids()
        frm.plCargarDetalle(lfIdResguardo(), grdResguardos.CurrentRow.Cells(1).Value)
        frm.ShowDialog()
        frm.Dispose()
        plCargarResguardos(lfIdFuncionario())
    End Sub

    Private Sub plPrepararResguardo(ByVal frm As frmAgregarResguardo)
        ' The label gets the item text without its last five characters, with trailing spaces
        ' trimmed, and the Tag keeps the Id. Both combos need a selection for this to work.
        frm.lblFuncionario.Text = VB.RTrim(VB.Left(cboFuncionario.SelectedItem, Len(cboFuncionario.SelectedItem) - 5))
        frm.lblFuncionario.Tag = lfIdFuncionario()
        frm.lblDepartamento.Text = VB.RTrim(VB.Left(cboDepartamento.SelectedItem, Len(cboDepartamento.SelectedItem) - 5))
        frm.lblDepartamento.Tag = Val(VB.Right(cboDepartamento.SelectedItem, 5))
    End Sub

    Private Sub cmdRecepcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecepcion.Click
        plAuditarResguardo(pEnumTipoAuditoria.taRecepcion, "Recepcion de Resguardo")
    End Sub

    Private Sub cmdEntregaRecepcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntregaRecepcion.Click
        plAuditarResguardo(pEnumTipoAuditoria.taEntregaRecepcion, "Entrega - Recepcion")
    End Sub

    ''' <summary>Opens the receipt in frmRecepcionDeResguardo as a new audit of the given type, dated now.</summary>
    Private Sub plAuditarResguardo(ByVal pTipo As pEnumTipoAuditoria, ByVal pstrTipo As String)
        ' Unlike plPrepararResguardo, this uses the default instance of frmRecepcionDeResguardo.
        ' That instance keeps its values between showings, so every field is set again below.
        If lfIdResguardo() = 0 Then Exit Sub
        With frmRecepcionDeResguardo
            .lblTipo.Tag = pTipo
            .lblTipo.Text = pstrTipo
            .Text = pstrTipo
            ' lblId "0" and a blank observation with Tag 0 start the audit empty, and lblRecibe is
            ' cleared the same way.
            .lblId.Text = "0"
            .lblIdResguardo.Text = lfIdResguardo()
            .lblFechaAud.Text = Now
            .lblFechaProg.Text = Now
            .lblObservacion.Text = ""
            .lblObservacion.Tag = 0
            .lblEstadoAuditoria.Text = "Pendiente"
            .lblRecibe.Text = ""
            .lblRecibe.Tag = 0
            ' (a control of a form not yet shown reads Visible as False, so the type is tested itself)
            .Label1.Visible = (pTipo = pEnumTipoAuditoria.taEntregaRecepcion)
            .lblRecibe.Visible = (pTipo = pEnumTipoAuditoria.taEntregaRecepcion)
            .cboFunRecibe.Visible = (pTipo = pEnumTipoAuditoria.taEntregaRecepcion)
            ' Only a handover needs the receiving employee, so only then is its combo loaded.
            If pTipo = pEnumTipoAuditoria.taEntregaRecepcion Then pfCargarComboCat(.cboFunRecibe, eCatalogo.eiFuncionariosEx, "")
            ' The grid is sized before the receipt's data is loaded into it. Editing is enabled
            ' before the modal dialog is shown.
            .plDimensionarGrid()
            .plCargarDatosResguardo(lfIdResguardo())
            .plHabilitarEdicion(True)
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Closing only hides this list. Any changes made through the dialogs were already saved when
    ''' they closed.
    ''' </summary>
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
