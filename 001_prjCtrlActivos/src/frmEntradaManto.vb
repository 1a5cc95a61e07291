''' <summary>
''' Handles the return of spare parts from maintenance. On load it fills the position, aisle,
''' condition, line and repairer lists. The line, description, brand and model lists filter one
''' another in a chain. On save it validates the inputs and then updates tblrefacciones and
''' tblsalidas_manto_ref. It does this either for the single part in idref/idcond, or for each pair
''' in the comma lists multref/multcond when multiple is True. When CheckBox1 is ticked it also
''' inserts a tblconversion row that moves the part to the model chosen in txtmodelo.
''' </summary>
Public Class frmEntradaManto
    ''' <summary>
    ''' Single part id used by the non-multiple path and by the tblconversion insert; the multiple
    ''' loop overwrites it with each list entry.
    ''' </summary>
    Public idref As String = ""
    Public multref As String = ""
    ''' <summary>
    ''' Comma list of tblsalidas_manto_ref ids, read in step with multref by position.
    ''' </summary>
    Public multcond As String = ""
    Public idcond As String = ""
    Public multiple As Boolean = False
    Private Sub frmEntradaManto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carga()
        Try
            Dim query As String = "select  distinct(linea) as dato from tblrelacion"
            ' The line list is the head of the chain; picking a line refills txtdescr through
            ' txtlinea_SelectedValueChanged.
            lfCargarCatalogoIDConsulta(txtlinea, "dato", "dato", query)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' Only repairers whose activo column is null are offered.
            Dim query As String = "select  idreparador,nombre from tblreparadores where activo is null"
            lfCargarCatalogoIDConsulta(txtrepara, "idreparador", "nombre", query)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub carga()
        Try
            Dim query As String = "SELECT idposiciones,nombre from tblposiciones order by nombre asc"
            lfCargarCatalogoIDConsulta(txtposicion, "idposiciones", "nombre", query)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            lfCargarCatalogoID(txtpasillo, "idpasillos", "nombre_pasillo", "tblpasillos")
        Catch ex As Exception

        End Try
        Try
            ' Limits the selectable conditions to names containing one of the four fragments.
            Dim query As String = "select idcondiciones,nombre_condicion from [tblCondiciones] where nombre_condicion like '%REPA%' or nombre_condicion like '%BAJA%' or nombre_condicion like '%FUNC%' or nombre_condicion like '%DAÑA%' "
            lfCargarCatalogoIDConsulta(txtestado, "idcondiciones", "nombre_condicion", query)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim msg As String = "Está seguro de ingresar nuevamente al almacén?"
        ' The first message has no "aja", so the Yes/No prompt below only appears when the chosen
        ' condition contains BAJA.
        If txtestado.Text.Contains("BAJA") Then
            msg = "Está seguro de mandar a baja estas refacciones?"
        End If
        If msg.Contains("aja") Then
            Dim Result As Integer = MessageBox.Show(msg, "TortebexTrack Entradas de mantenimiento", MessageBoxButtons.YesNo)
            If Result = DialogResult.Cancel Then
                MessageBox.Show("Cancel pressed")
            ElseIf Result = DialogResult.No Then
                MessageBox.Show("Proceso cancelado")
                Exit Sub
            End If
        End If
        ' The relation change writes one tblconversion row keyed on idref, so it is refused
        ' together with a multiple selection.
        If CheckBox1.Checked And multiple Then
            MessageBox.Show("Si desea cambiar la relación del las refacciones no puede hacer selección múltiple")
            Exit Sub
        End If
        ' The position id is looked up again by its displayed name; an unmatched name gives a
        ' value that Val turns into 0, which stops the save.
        Dim ubicacion As String = getdato2("Select idposiciones as dato FROM tblposiciones where nombre= '" & txtposicion.Text.Replace("'", "''") & "'", "dato")
        If Val(ubicacion) <= 0 Then
            MessageBox.Show("seleccione la posición nuevamente")
            Exit Sub
        End If
        ' Without a ticked repairer box, idrepara is written as 0.
        Dim reparador As String = "0"
        If checkreparador.Checked Then
            If txtrepara.SelectedValue Is Nothing Then
                MessageBox.Show("seleccione el reparador")
                Exit Sub
            End If
            reparador = txtrepara.SelectedValue.ToString
        End If
        If txtestado.SelectedValue Is Nothing Then
            MessageBox.Show("seleccione el estado")
            Exit Sub
        End If
        If multiple Then
            Dim ar() As String = multref.Split(CChar(","))
            Dim arc() As String = multcond.Split(CChar(","))
            Dim i As Integer = 0
            ' Length minus 2 leaves out the last split element, so multref is expected to end with
            ' a comma: "5,9," splits into "5","9","" and the loop runs for i = 0 and 1. multcond
            ' needs at least as many entries, or arc(i) fails.
            Dim max As Integer = ar.Length - 2
            pb.Value = 0
            pb.Maximum = max
            pb.Value = 0
            For i = 0 To max
                idref = ar(i)
                idcond = arc(i)
                pb.Value = i
                Dim r As String = pfExecQuery("update tblrefacciones set estado_ref=0,idcondicion= " & txtestado.SelectedValue.ToString & ", idalmacen=" & ubicacion & " where idrefacciones = " & idref, Nothing)
                pfExecQuery("update tblrefacciones set estado_ref=0,idcondicion= " & txtestado.SelectedValue.ToString & ", idalmacen=" & ubicacion & " where idrefacciones = " & idref, Nothing)
                ' Closes the maintenance exit record for this pair with state 2, the return date,
                ' the returned condition, the repairer and the typed details.
                r = pfExecQuery("update tblsalidas_manto_ref set estado=2,comentarios_recepcion ='" & txtpersona.Text.Replace("'", "''") & "',fecha_regreso=" & pfFechaSQL(Now) & ",idcondicion_regreso= " & txtestado.SelectedValue.ToString & ",idrepara=" & reparador & " where idsalidas_manto_ref = " & idcond, Nothing)
            Next
        Else
            Dim r As String = pfExecQuery("update tblrefacciones set estado_ref=0,idcondicion= " & txtestado.SelectedValue.ToString & ", idalmacen=" & ubicacion & " where idrefacciones = " & idref, Nothing)
            ' Reads the condition back to confirm the part update took effect before the exit
            ' record is closed; a mismatch ends the form with nothing else written.
            Dim perm As String = getdato("select idcondicion as dato from tblrefacciones where idrefacciones = " & idref, "dato")
            If perm = txtestado.SelectedValue.ToString Then
                r = pfExecQuery("update tblsalidas_manto_ref set estado=2,comentarios_recepcion ='" & txtpersona.Text.Replace("'", "''") & "',fecha_regreso=" & pfFechaSQL(Now) & ",idcondicion_regreso= " & txtestado.SelectedValue.ToString & ",idrepara=" & reparador & " where idsalidas_manto_ref = " & idcond, Nothing)
            Else
                MessageBox.Show("No se actualizó la refacción, intente nuevamente, perm = " & perm & " selected:" & txtestado.SelectedValue.ToString & ", ref" & idref & " reporte al administrador del sistema")
                Me.Close()
                Exit Sub
            End If

        End If

        If CheckBox1.Checked = True Then
            ' The part's current relation is read before the insert so that the conversion row
            ' stores both the old relation and the new one.
            Dim relant As String = getdato("select idrel as dato from tblrefacciones where idrefacciones=" & idref, "dato")
            Dim q As String = "insert into tblconversion(idrel,idrelant,idref,fecha,estado,idsol,motivo)"
            ' txtmodelo's SelectedValue is the idrelacion loaded in txtmarca_SelectedIndexChanged,
            ' so a model must be chosen or this line fails on Nothing.
            q &= " values(" & txtmodelo.SelectedValue.ToString & "," & relant & "," & idref & "," & pfFechaSQL(Now) & ",0,0,'" & txtpersona.Text.Replace("'", "''") & "')"
            Dim r As String = pfExecQuery(q, Nothing)
        End If
        ' cargaauto on frmsalidasmanto is called before this form closes.
        frmsalidasmanto.cargaauto()
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub txtEmpresa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox6.Enter

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The model-chain group can only be edited while a relation change is requested.
        GroupBox1.Enabled = CheckBox1.Checked
        If CheckBox1.Checked = True Then
            Label4.Text = "Motivo del cambio de relación:"
        Else
            Label4.Text = "Detalles de Recepción:"
        End If
    End Sub

    Private Sub txtlinea_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlinea.SelectedValueChanged
        Try
            Dim query As String = "select  distinct(descripcion) as dato from tblrelacion where linea='" & txtlinea.Text.Replace("'", "''") & "'"
            lfCargarCatalogoIDConsulta(txtdescr, "dato", "dato", query)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtdescr_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdescr.SelectedValueChanged
        ' Filters brands by the current line and description texts, with quotes doubled for the
        ' SQL literal.
        Dim query As String = "select  distinct(marca) as dato from tblrelacion where linea='" & txtlinea.Text.Replace("'", "''") & "' and descripcion= '" & txtdescr.Text.Replace("'", "''") & "'"
        lfCargarCatalogoIDConsulta(txtmarca, "dato", "dato", query)
    End Sub

    Private Sub txtmarca_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmarca.SelectedIndexChanged
        ' idrelacion is loaded as the value member so that the chosen model supplies the new
        ' relation id.
        Dim query As String = "select  distinct(modelo) as dato, idrelacion from tblrelacion where linea='" & txtlinea.Text.Replace("'", "''") & "' and descripcion= '" & txtdescr.Text.Replace("'", "''") & "' and marca= '" & txtmarca.Text.Replace("'", "''") & "'"
        lfCargarCatalogoIDConsulta(txtmodelo, "idrelacion", "dato", query)
    End Sub

    Private Sub txtestado_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtestado.SelectedValueChanged
        ' This handler and CheckBox1_CheckedChanged both set Label4, so the caption comes from
        ' whichever event fired last.
        If txtestado.Text.Contains("AJA") Then
            Label4.Text = "Acta/Folio"
        Else

            Label4.Text = "Detalles de recepción:"
        End If
    End Sub
End Class
