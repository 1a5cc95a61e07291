' Tracks room service requests. A grid lists each request with its room, department, dates, status
' and the staff member who closed it, and a small editor creates a request or changes its
' department and room; toolbar actions delete a request or cancel it by setting status 2. On load
' the form also opens one Winsock connection per reader row returned by cLectores. When a reader
' sends a badge read, the reader's IP selects a room, the badge text selects a staff member and
' their department, and the open request for that pair is closed with status 1. lblId carries the
' selected request id from plCargarItem to plGuardar, with empty or 0 meaning a new request.
Imports prjNegocios
Public Class frmServiciosH

    ''' <summary>
    ''' Besides showing the clock, this label's text is saved as the creation date of new requests,
    ''' so that date is only as current as the last tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblFecha.Text = CStr(Today) + " " + CStr(TimeOfDay)
    End Sub

    ''' <summary>
    ''' Holds every reader socket opened by plConectarLectores; plReConectar and the close handler
    ''' walk it, while the event handlers find their socket through sender.
    ''' </summary>
    Public colWinsock As New Collection
    ''' <summary>
    ''' Only the socket created most recently in plConectarLectores; each loop pass replaces it, so
    ''' earlier sockets stay reachable only through colWinsock.
    ''' </summary>
    Private nWinsock As AxMSWinsockLib.AxWinsock
    ''' <summary>
    ''' Closes each reader connection before releasing the collection and the last-created socket
    ''' reference.
    ''' </summary>
    Private Sub frmServiciosH_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        Dim pctrControl As AxMSWinsockLib.AxWinsock
        For Each pctrControl In colWinsock
            pctrControl.Close()
        Next
        colWinsock = Nothing
        nWinsock = Nothing
    End Sub

    ''' <summary>
    ''' The department combo starts empty because its items depend on the chosen area (see
    ''' cboArea_SelectedIndexChanged); readers are connected only after the grid is filled.
    ''' </summary>
    Private Sub frmServiciosH_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        plLimpiarControles()
        plHabilitarControles(False)

        plCargarGrid()

        pfCargarComboCat(cboArea, eCatalogo.eiArea)
        cboDepartamento.Items.Clear()


        pfCargarComboCat(cboHabitacion, eCatalogo.eiHabitaciones)

        plConectarLectores()

    End Sub
    ''' <summary>
    ''' True gives edit mode (combos usable, Save and Cancel shown); False gives browse mode (grid,
    ''' New, Modify, Delete and the cancel-service button usable), so the two sets are never active
    ''' together.
    ''' </summary>
    Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)
        cboArea.Enabled = pbolEnabled
        cboDepartamento.Enabled = pbolEnabled
        cboHabitacion.Enabled = pbolEnabled
        grdGrid.Enabled = Not (pbolEnabled)
        tsbNuevo.Enabled = Not (pbolEnabled)
        tsbModificar.Enabled = Not (pbolEnabled)
        tsbEliminar.Enabled = Not (pbolEnabled)
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        tsbCancelar2.Visible = Not (pbolEnabled)
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch: row 0 is the header, then one row per request, with
    ''' department and staff names looked up row by row.
    ''' </summary>
    Public Sub plCargarGrid()
        Dim pclsServiciosH As cServiciosH
        Dim prsServicios As ADODB.Recordset

        Dim pclsDepartamentos As New cDepartamentos
        Dim pclsFuncionarios As New cFuncionarios

        Dim pstrCampo As String
        Dim prsDeptos As ADODB.Recordset
        Dim pdblStatus As Double


        Dim pstrValor As String

        Dim pshtRow As Short


        pclsServiciosH = New cServiciosH

        grdGrid.Cols = 8
        ' Setting Rows to 1 drops every earlier data row before the refill.
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0

        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Habitacion")
        grdGrid.set_TextMatrix(0, 2, "Departamento")
        grdGrid.set_TextMatrix(0, 3, "Fecha Alta")
        grdGrid.set_TextMatrix(0, 4, "Activo")
        grdGrid.set_TextMatrix(0, 5, "Fecha Termino")
        grdGrid.set_TextMatrix(0, 6, "Clave RFID")
        grdGrid.set_TextMatrix(0, 7, "Funcionario o Proveedor")

        ' Column 0 holds the request id at width 0: hidden, but read back by modify, delete and
        ' cancel through get_TextMatrix.
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, 2400)
        grdGrid.set_ColWidth(2, 1800)
        grdGrid.set_ColWidth(3, 1800)
        grdGrid.set_ColWidth(4, 1800)
        grdGrid.set_ColWidth(5, 1800)
        grdGrid.set_ColWidth(6, 1800)
        grdGrid.set_ColWidth(7, 1800)

        prsServicios = pclsServiciosH.pcfBuscarRS
        ' With no recordset the grid keeps only its header row.
        If prsServicios Is Nothing Then
            Exit Sub
        End If

        ' The grid is sized once from RecordCount, and the loop fills rows 1 through RecordCount
        ' in recordset order.
        grdGrid.Rows = prsServicios.RecordCount + 1
        pshtRow = 1

        ' Departments are loaded once; the per-row Filter below narrows this same recordset
        ' instead of querying again for each request.
        prsDeptos = pclsDepartamentos.pcfBuscarRS




        Do While Not prsServicios.EOF
            pstrCampo = "srhId"
            grdGrid.set_TextMatrix(pshtRow, 0, Val(pfCampo(prsServicios, pstrCampo)))
            pstrCampo = "habHabitacion"
            grdGrid.set_TextMatrix(pshtRow, 1, pfCampo(prsServicios, pstrCampo))
            pstrCampo = "srhIdDepartamento"
            ' For example, srhIdDepartamento 4 gives the filter "(depIdDepto = 4)"; with no match
            ' the department cell stays blank.
            prsDeptos.Filter = "(depIdDepto = " + CStr(Val(pfCampo(prsServicios, pstrCampo))) + ")"
            If Not prsDeptos.EOF Then
                pstrCampo = "depDescDepto"
                grdGrid.set_TextMatrix(pshtRow, 2, pfCampo(prsDeptos, pstrCampo))
            End If
            pstrCampo = "srhFechaAlta"
            grdGrid.set_TextMatrix(pshtRow, 3, CDate(pfCampo(prsServicios, pstrCampo)))
            pstrCampo = "srhStatus"
            ' Status codes: 0 open, 1 finished by a reader, 2 cancelled; any other value leaves
            ' the cell blank.
            pdblStatus = Val(pfCampo(prsServicios, pstrCampo))
            If pdblStatus = 0 Then
                grdGrid.set_TextMatrix(pshtRow, 4, "Activo")
            ElseIf pdblStatus = 1 Then
                grdGrid.set_TextMatrix(pshtRow, 4, "Terminado")
            ElseIf pdblStatus = 2 Then
                grdGrid.set_TextMatrix(pshtRow, 4, "Cancelado")
            End If
            pstrValor = ""
            pstrCampo = "srhFechaTermino"
            ' An end date whose text is "0:00:00" counts as unset and is shown blank.
            If Not (pfCampo(prsServicios, pstrCampo) = "0:00:00") Then
                pstrCampo = "srhFechaTermino"
                pstrValor = pfCampo(prsServicios, pstrCampo)
            End If
            grdGrid.set_TextMatrix(pshtRow, 5, pstrValor)
            pstrCampo = "srhClaveRFID"
            grdGrid.set_TextMatrix(pshtRow, 6, pfCampo(prsServicios, pstrCampo))
            pstrCampo = "srhFechaAlta"
            grdGrid.set_TextMatrix(pshtRow, 7, pfCampo(prsServicios, pstrCampo))

            ' Column 7 is blanked, then filled only when the staff lookup below finds someone, so
            ' requests without a staff member show nothing there.
            grdGrid.set_TextMatrix(pshtRow, 7, "")

            pstrCampo = "srhIdFuncionario"
            ' pcfBuscar loads by Id; a nonzero Id afterwards is taken to mean the staff member was
            ' found.
            pclsFuncionarios.Id = Val(pfCampo(prsServicios, pstrCampo))
            pclsFuncionarios.pcfBuscar()

            If pclsFuncionarios.Id <> 0 Then
                grdGrid.set_TextMatrix(pshtRow, 7, pclsFuncionarios.NombreFull)
            End If

            pshtRow = pshtRow + 1
            prsServicios.MoveNext()

        Loop

    End Sub
    ''' <summary>
    ''' Loads one request into the editor; when pcfBuscar leaves Id at 0, the editor is cleared
    ''' instead. Only the id label and the department selection are set here.
    ''' </summary>
    Public Sub plCargarItem(ByVal plngId As Long)
        Dim pclsServiciosH As cServiciosH
        Dim intx As Integer

        pclsServiciosH = New cServiciosH
        pclsServiciosH.Id = plngId
        pclsServiciosH.pcfBuscar()
        If pclsServiciosH.Id = 0 Then
            plLimpiarControles()
            Exit Sub
        End If

        lblId.Text = pclsServiciosH.Id

        ' Looks for a department item beginning with the id, 300 spaces and the id again;
        ' FindString returns -1 when none matches, and the selection is then left as it was.
        intx = cboDepartamento.FindString(CStr(pclsServiciosH.IdDepartamento) + Space(300) + CStr(pclsServiciosH.IdDepartamento))
        If intx <> -1 Then
            cboDepartamento.SelectedItem = cboDepartamento.Items(intx)
        End If

    End Sub
    Public Sub plLimpiarControles()
        lblId.Text = ""
        cboArea.SelectedItem = Nothing
        cboDepartamento.SelectedItem = Nothing
        cboHabitacion.SelectedItem = Nothing
    End Sub
    ''' <summary>
    ''' A cleared editor leaves lblId empty, which plGuardar treats as an insert.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        plLimpiarControles()
        plHabilitarControles(True)
        cboArea.Focus()

    End Sub
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' With only the header row there is no request to edit.
        If grdGrid.Rows <= 1 Then
            Exit Sub
        End If
        ' The id comes from hidden column 0 of the current grid row.
        plCargarItem(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
        plHabilitarControles(True)
        cboArea.Focus()
    End Sub
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim pclsServiciosH As cServiciosH
        Dim pintResult As MsgBoxResult


        pclsServiciosH = New cServiciosH
        If grdGrid.Rows <= 1 Then
            Exit Sub
        End If

        ' Val of a blank cell is 0, so a row without an id is skipped.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then
            Exit Sub
        End If
        pintResult = MsgBox("Esta seguro de que desea eliminar el registro: " + vbCrLf + grdGrid.get_TextMatrix(grdGrid.Row, 1), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")
        If pintResult = MsgBoxResult.No Then
            Exit Sub
        End If

        ' After a confirmed delete the grid is rebuilt so the row disappears.
        pclsServiciosH.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        pclsServiciosH.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Servicios")
        plCargarGrid()

    End Sub
    ''' <summary>
    ''' Saves the editor. Department and room are both required, and lblId decides between insert
    ''' (0) and update.
    ''' </summary>
    Public Sub plGuardar()
        Dim pclsServiciosH As cServiciosH


        pclsServiciosH = New cServiciosH

        If cboDepartamento.SelectedItem = Nothing Then
            MsgBox("No indico el departamento que atendera el servicio.", MsgBoxStyle.Exclamation, "Falta Informacion")
            cboDepartamento.Focus()
            Exit Sub
        End If


        If cboHabitacion.SelectedItem = Nothing Then
            MsgBox("No indico la habitacion que solicitó el servicio.", MsgBoxStyle.Exclamation, "Falta Informacion")
            cboHabitacion.Focus()
            Exit Sub
        End If
        ' An edit starts from the stored request, so what the form does not show (status, dates,
        ' staff member, RFID key) is kept; only the department and room below change.
        pclsServiciosH.Id = Val(lblId.Text)
        pclsServiciosH.pcfBuscar()
        ' Ids come from the last six characters of the item text: an item ending in "    12" gives
        ' Val 12.
        pclsServiciosH.IdDepartamento = Val(Strings.Right(cboDepartamento.SelectedItem, 6))
        pclsServiciosH.IdHabitacion = Val(Strings.Right(cboHabitacion.SelectedItem, 6))

        If Val(lblId.Text) = 0 Then
            ' A new request starts open (0), dated by the clock label's current text.
            pclsServiciosH.Status = 0
            pclsServiciosH.FechaAlta = lblFecha.Text
            ' The value pcfGuardar returns becomes the shown id; 0 is read as a failed insert.
            lblId.Text = pclsServiciosH.pcfGuardar()
            If Val(lblId.Text) = 0 Then
                MsgBox("Error al guardar el registro.", MsgBoxStyle.Information, "Servicios")
                Exit Sub
            Else
                MsgBox("Se ha guardado el registro correctamente.", MsgBoxStyle.Information, "Servicios")
            End If
        Else
            ' Update path: the record loaded above keeps its stored fields and gets the new
            ' department and room.
            pclsServiciosH.Id = Val(lblId.Text)
            pclsServiciosH.pcfModificar()
            MsgBox("Se ha modificado el registro correctamente.", MsgBoxStyle.Information, "Servicios")
        End If
        ' A failed insert left above, so the entered data stays.
        plLimpiarControles()
        plCargarGrid()
        plHabilitarControles(False)

    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        plGuardar()
    End Sub
    ''' <summary>
    ''' Leaves edit mode without saving anything.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        plLimpiarControles()
        plHabilitarControles(False)
    End Sub
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub grdGrid_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick

        Dim pintx As Integer
        Dim pintMaxCol As Integer

        Dim pintMinCol As Integer

        pintMinCol = 0
        pintMaxCol = grdGrid.Cols - 1

        For pintx = pintMinCol To pintMaxCol
        Next
    End Sub


    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent

        If e.keyAscii = Keys.Enter Then
            plRegresaPrevForm()

        End If
        If e.keyAscii = Keys.Escape Then
        End If

    End Sub
    Public Sub plRegresaPrevForm()

        If Me.grdGrid.Rows = 1 Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Reloads the department list for the chosen area, whose id is the last five characters of the
    ''' item: "    3" gives "3". A cleared selection leaves the department list as it was.
    ''' </summary>
    Private Sub cboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboArea.SelectedIndexChanged
        If cboArea.SelectedItem Is Nothing Then
            Exit Sub
        End If
        pfCargarComboCat(cboDepartamento, eCatalogo.eiDepartamentos, CStr(Val(Strings.Right(cboArea.SelectedItem, 5))))

    End Sub

    ''' <summary>
    ''' Cancels a request without deleting it: the record is reloaded, set to status 2 and saved, so
    ''' its row stays and shows "Cancelado".
    ''' </summary>
    Private Sub tsbCancelar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar2.Click

        Dim pclsServiciosH As cServiciosH
        Dim pintResult As MsgBoxResult


        pclsServiciosH = New cServiciosH
        If grdGrid.Rows <= 1 Then
            Exit Sub
        End If

        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then
            Exit Sub
        End If
        pintResult = MsgBox("Esta seguro de que desea cancelar el servicio solicitad en: " + vbCrLf + grdGrid.get_TextMatrix(grdGrid.Row, 1) + vbCrLf + "Del departamento: " + grdGrid.get_TextMatrix(grdGrid.Row, 2), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")
        If pintResult = MsgBoxResult.No Then
            Exit Sub
        End If

        pclsServiciosH.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        pclsServiciosH.pcfBuscar()
        ' An Id of 0 after the lookup means the request no longer exists, so nothing is saved.
        If pclsServiciosH.Id = 0 Then
            Exit Sub
        End If
        pclsServiciosH.Status = 2
        pclsServiciosH.pcfModificar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Servicios")
        plCargarGrid()

    End Sub
    ''' <summary>
    ''' Opens one socket per reader row. Each socket is created, closed to reset its state, pointed
    ''' at lecIP and lecPuerto, then told to connect. Handlers are attached after Connect is called;
    ''' completion and incoming data arrive later as events.
    ''' </summary>
    Public Sub plConectarLectores()
        Dim pclsLectores As cLectores
        Dim rs As ADODB.Recordset
        Dim pstrCampo As String

        pclsLectores = New cLectores
        rs = New ADODB.Recordset
        rs = pclsLectores.pcfBuscarRS()
        If rs Is Nothing Then

            Exit Sub
        End If

        Do While Not rs.EOF
            nWinsock = New AxMSWinsockLib.AxWinsock()
            ' An AxHost wrapper needs its underlying ActiveX control created before its properties
            ' and methods are used.
            nWinsock.CreateControl()
            nWinsock.Close()

            pstrCampo = "lecIP"
            nWinsock.RemoteHost = pfCampo(rs, pstrCampo)
            pstrCampo = "lecPuerto"
            nWinsock.RemotePort = pfCampo(rs, pstrCampo)

            nWinsock.Connect()

            AddHandler nWinsock.DataArrival, New AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEventHandler(AddressOf nWinsock_DataArrival)
            AddHandler nWinsock.ConnectEvent, New EventHandler(AddressOf nWinsock_ConnectEvent)

            colWinsock.Add(nWinsock)
            rs.MoveNext()
        Loop

    End Sub
    ''' <summary>
    ''' Once a reader accepts the connection, it is sent the value Asc("A") returns, 65.
    ''' </summary>
    Private Sub nWinsock_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pctrControl As AxMSWinsockLib.AxWinsock
        pctrControl = sender
        pctrControl.SendData(Asc("A"))
    End Sub
    ''' <summary>
    ''' Handles a badge read: reader IP gives the room, trimmed badge text gives the staff member
    ''' and their department, and the open request for that room and department is closed. Any
    ''' lookup that finds nothing ends the handler silently.
    ''' </summary>
    Private Sub nWinsock_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)
        Dim pNombreFuncionario As String
        Dim pID_Nomina As String = " "
        Dim pID_Funcionario As Long
        Dim pID_Lector As Long
        Dim pID_Habitacion As Long
        Dim pid_departament As Long
        Dim clsLector As New cLectores
        Dim rsLector As ADODB.Recordset
        Dim pctrControl As AxMSWinsockLib.AxWinsock
        Dim clsHabitacion As New cHabitaciones
        Dim clsFuncionario As New cFuncionarios
        Dim rsFuncionario As ADODB.Recordset

        Dim strCampo As String
        Dim clsServicio As cServiciosH
        Dim rsServicio As ADODB.Recordset

        Dim pID_Servicio As Long

        pctrControl = sender
        ' GetData fills the string with whatever the socket has received.
        pctrControl.GetData(pID_Nomina)

        If pID_Nomina = Nothing Then
            Exit Sub
        End If
        ' A read consisting only of Chr(2), or one shorter than the three characters dropped
        ' below, is ignored.
        If pID_Nomina = Chr(2) OrElse Len(pID_Nomina) < 3 Then
            Exit Sub
        End If

        pID_Funcionario = 0
        pID_Habitacion = 0
        pID_Lector = 0
        pNombreFuncionario = ""


        pctrControl = sender
        rsLector = clsLector.pcfBuscarRS()

        If rsLector Is Nothing Then
            Exit Sub
        End If
        ' The reader is identified by its remote host matching lecIP; a reader missing from the
        ' table is ignored.
        rsLector.Filter = "lecIP = '" + pctrControl.RemoteHost + "'"

        If rsLector.EOF Then
            Exit Sub
        End If
        If Not rsLector.EOF Then
            pID_Lector = Val(pfCampo(rsLector, "lecId"))
        End If

        rsLector = clsHabitacion.pcfBuscarRS()

        If rsLector Is Nothing Then
            Exit Sub
        End If
        ' Picks the room whose habIdLector is this reader; a reader with no room ends handling.
        rsLector.Filter = "habIdLector = " + CStr(pID_Lector) + ""

        If rsLector.EOF Then
            Exit Sub
        End If
        If Not rsLector.EOF Then
            pID_Habitacion = Val(pfCampo(rsLector, "habId"))
        End If

        ' Drops the last three characters of the received badge text, so a 10-character read keeps
        ' its first 7. Reads shorter than three characters were ignored above.
        pID_Nomina = Strings.Left(pID_Nomina, Len(pID_Nomina) - 3)

        rsFuncionario = clsFuncionario.pcfBuscarRS()

        If rsFuncionario Is Nothing Then
            Exit Sub
        End If
        ' Doubling apostrophes keeps the badge text inside the filter literal: O'1 becomes 'O''1'.
        rsFuncionario.Filter = "funClaveNomina = '" + Replace(pID_Nomina, "'", "''") + "'"

        If rsFuncionario.EOF Then
            Exit Sub
        End If
        If Not rsFuncionario.EOF Then
            pID_Funcionario = Val(pfCampo(rsFuncionario, "funIdFuncionario"))
            pNombreFuncionario = pfCampo(rsFuncionario, "funNombre") & " " & pfCampo(rsFuncionario, "funApePat") & " " & pfCampo(rsFuncionario, "funApeMat")
            strCampo = "funIdDepto"
            ' The staff member's department, not the room, decides which department's request gets
            ' closed.
            pid_departament = Val(pfCampo(rsFuncionario, strCampo))
        End If

        clsServicio = New cServiciosH


        rsServicio = clsServicio.pcfBuscarRS
        ' Only an open (status 0) request for this room and department qualifies; with none the
        ' read is ignored, and with several the first in recordset order is used.
        rsServicio.Filter = "srhIdHabitacion = " + CStr(pID_Habitacion) + " AND srhIdDepartamento = " + CStr(pid_departament) + " AND srhStatus = 0"
        If rsServicio.EOF Then
            Exit Sub
        End If

        If Not rsServicio.EOF Then
            strCampo = "srhId"
            pID_Servicio = Val(pfCampo(rsServicio, strCampo))

        End If
        ' Reloads the request, marks it finished with the current date and time, records the staff
        ' member and trimmed badge text, saves it, then refreshes the grid.
        clsServicio.Id = pID_Servicio
        clsServicio.pcfBuscar()
        clsServicio.Status = 1
        clsServicio.FechaTermino = CStr(Today) & " " & CStr(TimeOfDay)
        clsServicio.IdFuncionario = pID_Funcionario
        clsServicio.ClaveRFID = pID_Nomina

        clsServicio.pcfModificar()

        plCargarGrid()
    End Sub

    ''' <summary>
    ''' Each tick reconnects every reader socket.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        plReConectar()


    End Sub
    ''' <summary>
    ''' Closes and reconnects each socket to the host and port set in plConectarLectores; the
    ''' handlers added there were never removed, so they remain attached.
    ''' </summary>
    Public Sub plReConectar()
        Dim pctrControl As AxMSWinsockLib.AxWinsock
        For Each pctrControl In colWinsock
            Call pctrControl.Close()
            Call pctrControl.Connect()

        Next

    End Sub

End Class
