Public Class frmHabitacion

    Private Sub frmHabitaciones(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        plLimpiarControles()
        plHabilitarControles(False)
        plCargarGrid()
        ' The reader list must be loaded before plCargarItem runs, because it selects the room's
        ' reader from these items.
        pfCargarComboCat(cboLectores, eCatalogo.eiLectores, "")
    End Sub

    Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)
        'Rutina que cambia el estado de los controles del mantenimiento
        ' Si se desea deshabilitar los controles => pbolEnabled = False 
        ' Si se desea habilitar los controles => pbolEnabled = True 

        txtHabitacion.Enabled = pbolEnabled
        cboLectores.Enabled = pbolEnabled

        ' The grid and the Nuevo, Modificar and Eliminar buttons work opposite to the edit fields.
        ' This stops the user from changing row or starting another action while editing.
        grdGrid.Enabled = Not pbolEnabled
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        ' Guardar and Cancelar are shown only while editing.
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
    End Sub

    Public Sub plCargarGrid()
        'Rutina que carga el grid de Habitaciones
        'Para crear esta rutina abrimos un recordset que obtiene todos los registros de la tabla de Habidacion.
        Dim prsHabitaciones As ADODB.Recordset
        Dim prsLectores As ADODB.Recordset
        Dim pobjHabitaciones As New prjNegocios.cHabitaciones
        Dim pobjLectores As New prjNegocios.cLectores
        Dim pintRow As Short

        With grdGrid
            .Cols = 3
            ' Setting Rows to 1 drops every data row and keeps only the header, so each load
            ' rebuilds the grid. If no recordset comes back, only the header remains.
            .Rows = 1
            .FixedCols = 0

            .set_TextMatrix(0, 0, "Id")
            .set_TextMatrix(0, 1, "Habitacion")
            .set_TextMatrix(0, 2, "Lector")

            ' Width 0 hides the Id column, but Modificar and Eliminar still read the room Id from
            ' column 0 of the selected row.
            .set_ColWidth(0, 0)
            .set_ColWidth(1, 2400)
            .set_ColWidth(2, 1800)

            With pobjLectores
                prsLectores = .pcfBuscarRS(0)
            End With

            With pobjHabitaciones
                prsHabitaciones = .pcfBuscarRS(0)
            End With

            If prsHabitaciones Is Nothing Then Exit Sub

            'Para llenar el grid debemos recorrer el recordset y extraer la informacion de cada registro.
            .Rows = prsHabitaciones.RecordCount + 1
            pintRow = 1
            Do While Not prsHabitaciones.EOF
                .set_TextMatrix(pintRow, 0, Val(pfCampo(prsHabitaciones, "habId")))
                .set_TextMatrix(pintRow, 1, pfCampo(prsHabitaciones, "habHabitacion"))
                ' Each new Filter replaces the previous one, so the reader recordset holds only
                ' the reader of the current room. If no reader matches, the Lector cell stays
                ' empty.
                prsLectores.Filter = "(lecId = " & Val(pfCampo(prsHabitaciones, "habIdLector")) & ")"

                If Not prsLectores.EOF Then
                    .set_TextMatrix(pintRow, 2, pfCampo(prsLectores, "lecDescripcion"))
                End If

                pintRow = pintRow + 1

                'Pasamos al siguiente registro
                prsHabitaciones.MoveNext()
            Loop
        End With
    End Sub

    Public Sub plCargarItem(ByVal plngId As Long)
        'Rutina que carga los datos de una habitacion dada en el grid para poder modificarla.
        Dim pobjHabitacion As New prjNegocios.cHabitaciones
        Dim pobjLector As New prjNegocios.cLectores
        Dim pintID As Integer

        pobjHabitacion.Id = plngId
        pobjHabitacion.pcfBuscar()

        ' An Id of 0 after the lookup means no room was found, so the fields are cleared instead
        ' of filled.
        If pobjHabitacion.Id = 0 Then
            plLimpiarControles()
            Exit Sub
        End If

        lblID.Text = pobjHabitacion.Id
        txtHabitacion.Text = pobjHabitacion.Habitacion

        pobjLector.Id = pobjHabitacion.IdLector
        pobjLector.pcfBuscar()

        ' The search text assumes each reader item is the description, 300 spaces, then the Id.
        ' FindString matches from the start of the item and ignores case, so a reader "Norte" with
        ' Id 12 is looked up as "Norte" + 300 spaces + "12".
        pintID = cboLectores.FindString(pobjLector.Descripcion + Space(300) + CStr(pobjLector.Id))
        If pintID <> -1 Then
            cboLectores.SelectedItem = cboLectores.Items(pintID)
        End If

    End Sub
    
    Public Sub plLimpiarControles()
        'Rutina que limpia los controles del mantenimiento
        lblID.Text = ""
        txtHabitacion.Text = ""
        cboLectores.SelectedItem = Nothing
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        'Rutina que atrapa el evento click del boton Nuevo
        ' Prepara la forma para la captura de una nueva habitacion.
        plLimpiarControles()

        'Liberamos los controles
        plHabilitarControles(True)

        'Le colocamos el foco al descripcion
        txtHabitacion.Focus()
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        'Rutina que maneja el evento click del boton Modificar
        ' Habilita el registro para su modificacion
        If grdGrid.Rows <= 1 Then
            ' Only the header row is present, so there is no room to edit.
            Exit Sub
        End If

        'Cargamos los datos en los controles de la forma
        plCargarItem(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))

        'Liberamos los controles
        plHabilitarControles(True)

        'Le colocamos el foco al descripcion
        txtHabitacion.Focus()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        'Rutina que maneja el evento click del boton Eliminar
        ' Elimina el registro indicado.
        Dim respuesta As MsgBoxResult

        Dim pobjHabitacion As New prjNegocios.cHabitaciones

        If grdGrid.Rows <= 1 Then
            Exit Sub
        End If

        ' A row with an empty or zero Id has nothing to delete.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then
            Exit Sub
        End If


        'Pedimos confirmacion
        respuesta = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdGrid.get_TextMatrix(grdGrid.Row, 1), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")

        'Validamos que el usuario desee eliminar el registro
        If respuesta = MsgBoxResult.No Then Exit Sub

        'Eliminamos la habitacion
        pobjHabitacion.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))

        'Llamamos a la funcion que se encarga de eliminar el registro
        pobjHabitacion.pcfEliminar()

        'Informamos al usuario el resultado de la eliminacion
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Habitaciones")

        ' The grid is reloaded so that the deleted room no longer appears.
        plCargarGrid()
    End Sub

    Public Sub plGuardar()
        Dim pobjHabitacion As New prjNegocios.cHabitaciones

        If txtHabitacion.Text = "" Then
            MsgBox("No indico la descripcion de la habitacion.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtHabitacion.Focus()
            Exit Sub
        End If

        ' A cleared selection (set in plLimpiarControles) means no reader was chosen.
        If cboLectores.SelectedItem = Nothing Then
            MsgBox("No indico el lector asignado a esta habitacion.", MsgBoxStyle.Exclamation, "Falta Informacion")
            cboLectores.Focus()

            Exit Sub
        End If
        'Nos llenamos de informacion las propiedades del objeto habitacion con los datos que estan en
        'la pantalla.
        pobjHabitacion.Id = Val(lblID.Text)
        pobjHabitacion.Habitacion = txtHabitacion.Text
        ' The reader Id is read from the last 6 characters of the item text. Val skips the leading
        ' spaces, so "    12" gives 12. Ids must fit in 6 digits.
        pobjHabitacion.IdLector = Val(Microsoft.VisualBasic.Right(cboLectores.SelectedItem, 6))
        pobjHabitacion.Ocupada = False

        'Siempre y cuando sea un Id=0 significa que es un registro nuevo ...
        If Val(lblID.Text) = 0 Then
            'Guardamos el registro
            lblID.Text = pobjHabitacion.pcfGuardar()

            'Validamos que el registro haya sido guardado checando que el Id se a mayor a 0
            If Val(lblID.Text) = 0 Then
                ' pcfGuardar returning 0 means the room was not saved.
                MsgBox("Error al guardar el registro.", MsgBoxStyle.Information, "Habitaciones")
                Exit Sub
            Else
                'Notificamos que el registro ha sido guardado
                MsgBox("Se ha guardado el registro correctamente.", MsgBoxStyle.Information, "Habitaciones")
            End If

        Else
            'Obtenemos el Id dle registro que se va a modificar.
            pobjHabitacion.Id = Val(lblID.Text)

            'Llamamos a la funcion que se encarga de modificar el registro
            pobjHabitacion.pcfModificar()

            'Informamos a la usuario que el registro ha sido modificado
            MsgBox("Se ha modificado el registro correctamente.", MsgBoxStyle.Information, "Habitaciones")
        End If

        'Limpiamos controles
        plLimpiarControles()

        'Recargamos grid
        plCargarGrid()

        'Deshabilitamos controles
        plHabilitarControles(False)
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        'Rutina que maneja el evento click del boton Guardar
        ' Guarda la informacion capturada en la forma hacia la base de datos
        plGuardar()
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        'Rutina que maneja el evento click del boton Cancelar
        ' Cancela la insercion/modificacion del registro
        plLimpiarControles()

        'Deshabilitamos  dos controles 
        plHabilitarControles(False)
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        'Cerramos la forma
        Me.Close()
    End Sub

    Private Sub grdGrid_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick
        Dim intCols As Integer

        For intCols = 0 To grdGrid.Cols - 1
            ' This only writes the column widths to the debug output and leaves the grid
            ' unchanged.
            Debug.Print(grdGrid.get_ColWidth(intCols))
        Next
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        'Rutina que captura evento de teclado del grid
        If e.keyAscii = Asc(vbCr) Then
            'Enter, hace un regreso a la ventana anterior
            plRegresaPrevForm()
        End If
    End Sub

    Public Sub plRegresaPrevForm()
        'Rutina que se regresa a donde te pidieron esta seleccion
        If grdGrid.Rows = 1 Then
            Exit Sub
        End If
    End Sub
End Class
