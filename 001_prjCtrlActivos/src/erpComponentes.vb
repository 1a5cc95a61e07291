''' <summary>
''' Maintains the list of component goods attached to one master good, whose numeric key must be
''' placed in idmcia before the form loads. Loading runs carga, which fills the grid through
''' Consultar with the master's components joined to their goods and type tables, and fills the
''' picker with goods whose type has ismp = 1. Entering a grid row stores its key in idselec, which
''' Modificar (through ismod) and Eliminar act on. Guardar either updates that row's quantity or
''' inserts a new pairing, then reloads. The toolbar switches between browse and edit states through
''' lfHabilitarControles.
''' </summary>
Public Class erpComponentes
    ''' <summary>
    ''' Concatenated unquoted into every query here, so it has to hold a numeric key.
    ''' </summary>
    Public idmcia As String
    ''' <summary>
    ''' Key of the grid row last entered, set by lfCargarItemDesdeGrid and used by the update and
    ''' delete statements.
    ''' </summary>
    Private idselec As String = ""
    ''' <summary>
    ''' True from Modificar until Guardar or Cancelar, and makes Guardar build an UPDATE instead of
    ''' an INSERT.
    ''' </summary>
    Private ismod As Boolean = False
    Private Sub carga()
        Try
            Dim consulta As String = ""
            consulta = " select  idcomponentes,Nombre,Descripcion,Marca,Modelo,tbl_componentes.Cantidad,Precio_Compra,Precio_Venta "
            consulta = consulta & " from tbl_mercancias"
            consulta = consulta & " inner join tbl_tiposmcia on tbl_tiposmcia.idtiposmcia = tbl_mercancias.idtipomcia"
            consulta = consulta & " inner join tbl_componentes on idmercancia_comp = idmercancias"

            consulta = consulta & "  where idmercancia_master = " & idmcia

            Consultar(consulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs outside the Try, so it rebuilds the picker even when the grid query fails, and
        ' again after every save and delete.
        lfCargarCatalogoIDConsulta(txtcomponente, "idmercancias", "Nombre", "select idmercancias,Nombre from tbl_mercancias inner join tbl_tiposmcia on idtiposmcia= idtipomcia where tbl_tiposmcia.ismp =1")
    End Sub
    Private Sub erpComponentes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        carga()
        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub
    Public Sub Consultar(consulta As String)
        Dim pcConexion As New AccesoBD
        Dim strConexion As String = ""
        Dim StrConsulta As String = ""

        StrConsulta = consulta
        strConexion = pcConexion.Cadena()

        Dim sdaDatos As New SqlClient.SqlDataAdapter(StrConsulta, strConexion)
        Dim dtsDatos As New DataSet

        Try
            sdaDatos.Fill(dtsDatos, "tabla1")
            sdaDatos.Dispose()
            ' Binds by index 0, the only table the single SELECT produces.
            Grid.DataSource = dtsDatos.Tables(0)
        Catch ex As Exception
            sdaDatos.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ''Inicia operaciones de presentación de la consulta
        Try
            ' The empty Catch covers a failed fill, where the grid has no such column to hide.
            Grid.Columns("idcomponentes").Visible = False
            ' Subtracting one leaves out the blank new-row line the grid shows, so four components
            ' give five rows and "Total: 4".
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tsbGuardar_Click(sender As System.Object, e As System.EventArgs) Handles tsbGuardar.Click
        If txtcomponente.Text.Length > 0 Then
            Dim consulta As String = ""
            If ismod Then
                consulta = ""
                ' Only the quantity changes in modify mode; the picker value is ignored and the
                ' row is chosen by idselec.
                consulta = consulta & " UPDATE tbl_componentes SET cantidad= " & Val(txtcantidad.Text) & " where idcomponentes = " & idselec
            Else
                ' Stops before any SQL runs when this component is already paired with the master,
                ' and the IF NOT EXISTS below repeats the same guard on the server.
                If Val(lfGetDato("SELECT count(idcomponentes) as conteo FROM tbl_componentes WHERE idmercancia_comp = " & "" & txtcomponente.SelectedValue.ToString.Trim.ToUpper & " and idmercancia_master=" & idmcia & "", "conteo")) > 0 Then
                    MessageBox.Show("Este componente ya se asignó a la mercancía", "TortebexTrack")
                    Exit Sub
                End If
                consulta = consulta & "IF (NOT EXISTS(SELECT * FROM tbl_componentes WHERE idmercancia_comp = " & txtcomponente.SelectedValue.ToString.Trim.ToUpper & " and idmercancia_master=" & idmcia & ")) "
                consulta = consulta & "  BEGIN"
                consulta = consulta & " insert into tbl_componentes(idmercancia_comp,idmercancia_master,cantidad) "
                ' Val gives 0 for empty or non-numeric quantity text, so an empty box stores
                ' quantity 0.
                consulta = consulta & " VALUES(" & txtcomponente.SelectedValue.ToString & "," & idmcia & "," & Val(txtcantidad.Text) & ") "
                consulta = consulta & "END"
            End If
            ' Cleared before executing, so the next save is an insert even if this one fails.
            ismod = False

            Try
                consulta = pfExecQuery(consulta, Nothing)
                ' Success is judged by whether the text returned from pfExecQuery contains the
                ' character 0.
                If consulta.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            carga()
            ' Returns to browse state, which also reapplies permissions.
            lfHabilitarControles(False)
        End If

    End Sub
    Private Sub lfCargarItemDesdeGrid(pintRowIndex As Integer)
        Try
            ' Errors such as entering the blank new-row line, whose cells hold no value, are
            ' swallowed and leave idselec unchanged.
            Me.txtcomponente.Text = Grid.Rows(pintRowIndex).Cells.Item("Nombre").Value
            Me.idselec = Grid.Rows(pintRowIndex).Cells.Item("idcomponentes").Value
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Grid_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    Private Sub tsbEliminar_Click(sender As System.Object, e As System.EventArgs) Handles tsbEliminar.Click
        ''---Elimina el registro en la base de datos

        Dim strStmt As String = "" 'Cadena que alojará los comandos sql para borrado

        ''Inicia verificación
        Dim respuesta As DialogResult = MessageBox.Show("El componente seleccionado se eliminará desea continuar?", "TortebexTrack", MessageBoxButtons.YesNo)
        If respuesta = DialogResult.Cancel Then
            MessageBox.Show("Cancel pressed")
        ElseIf respuesta = DialogResult.No Then

            MessageBox.Show("Proceso cancelado")
            ' Only No aborts; Yes falls through to delete the row in idselec.
            Exit Sub

        End If
        ''Termina verificación
        strStmt = "delete from tbl_componentes where idcomponentes=" & idselec
        Try
            strStmt = pfExecQuery(strStmt, Nothing)
            '--Evalua el resultado
            If strStmt.Contains("0") Then
                MessageBox.Show("Datos no eliminados")
            Else
                MessageBox.Show("Componente eliminado")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al insertar")
        End Try
        ' Reloads so the deleted row leaves the grid and idselec moves to whichever row is entered
        ' next.
        carga()
    End Sub
    Private Sub txtcomponente_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles txtcomponente.SelectedValueChanged
        ' While the picker is binding, SelectedValue can be a DataRowView whose text
        ' "System.Data.DataRowView" contains dots, and this check skips that case so only real
        ' keys are looked up.
        If txtcomponente.SelectedValue IsNot Nothing AndAlso txtcomponente.SelectedValue.ToString.Contains(".") = False Then
            Try
                Dim datosMercancia() As String
                ' getdatos returns the three fields joined by "@", so indexes 0 to 2 are
                ' description, brand and model; fewer parts throw and are caught silently.
                datosMercancia = getdatos("select descripcion,marca,modelo from tbl_mercancias where idmercancias=" & txtcomponente.SelectedValue.ToString(), 3).Split("@")
                lbldet.Text = "Descripción: " & datosMercancia(0) & vbNewLine
                lbldet.Text = lbldet.Text & "Marca: " & datosMercancia(1) & vbNewLine
                lbldet.Text = lbldet.Text & "Modelo: " & datosMercancia(2)
            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub tsbNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        'limpiar controles
        txtcomponente.Text = ""
        txtcantidad.Text = ""
        lbldet.Text = ""
    End Sub

    ''-- Rutinas para TOOLBAR

    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        ' True enters edit mode: it turns off Nuevo, Modificar and Eliminar, shows Guardar and
        ' Cancelar and unlocks the input group; False reverses all of that.
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled
        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
        Me.GroupBox1.Enabled = pbolEnabled
        If pbolEnabled = False Then
            ' Applied after the buttons are re-enabled, so the permission check can disable them
            ' again.
            Call lfVerificarPermisos(pEnumCatPermisos.epcMarcas)
        End If
    End Sub
    Private Sub tsbModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Call lfHabilitarControles(True)
        ' Set after enabling the controls, so the next Guardar updates the quantity of the row in
        ' idselec.
        ismod = True
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ' Leaves edit mode without reloading, so edited text stays in the controls.
        ismod = False
        Call lfHabilitarControles(False)
    End Sub
End Class
