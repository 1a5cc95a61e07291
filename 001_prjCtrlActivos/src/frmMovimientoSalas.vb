''' <summary>
''' Lists spare-part requests whose estado_ref is 5 and estado is 2, then lets the user act on a
''' selection of rows: open the guide-assignment form with it, or send a reminder e-mail to the
''' selection's destination. getrows and getrowm walk the selected rows and fill the form-level
''' fields: comma-terminated id lists, grid row indices, the chosen destination and an UPDATE
''' statement in act. The two button handlers then read those fields, so a selection method must
''' succeed before they are used. The reminder path builds an HTML table row by row through
''' frmAsignarguiamov.cargarowm, looks up the sender and the recipient address, and hands everything
''' to frmmail_refacciones. That form's alEnviar callback runs the update and reloads the grid once
''' the mail is sent.
''' </summary>
Public Class frmMovimientoSalas
    ''' <summary>
    ''' Destino text of the last selected row processed; used as the destination for the e-mail rows
    ''' and passed to the assignment form.
    ''' </summary>
    Dim destinoo As String = ""
    ''' <summary>
    ''' Set when the selected rows do not all share the first row's idDestino.
    ''' </summary>
    Dim dist As Boolean = False
    ''' <summary>
    ''' Grid row indices of the selection, each followed by a comma, for example "3,7,".
    ''' </summary>
    Dim posiciones As String = ""
    ''' <summary>
    ''' UPDATE statement built by getrows or getrowm, with one idsolicitudes_ref test per selected
    ''' row joined by "or".
    ''' </summary>
    Dim act As String = ""
    ''' <summary>
    ''' The lists ending in v and idsolv collect one id per selected row, each followed by a comma,
    ''' and are handed to frmAsignarguiamov.
    ''' </summary>
    Dim idcond As String = "", idcondv As String = "", idselecv As String = "", iddestv As String = "", idsolv As String = "", idfolios As String = "", idfol As String = "", iddest As String = "", idsol As String = ""
    Private Sub frmMovimientoSalas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar()
    End Sub

    ''' <summary>
    ''' The Destino subquery pairs the inner tblSolicitudes_ref with the outer row's idrefacciones
    ''' and keeps the origin name of the latest assignment by fecha_Asignacion.
    ''' </summary>
    Sub cargar()
        Dim sql As String
        sql = "Select  tblSolicitudes_Ref.motivo as Motivo,
(select top 1 nombre_origen from [tblSolicitudes_ref]   inner join tblorigenes on idorigenes = iddestino 
where idRef_asignada = idrefacciones order by tblSolicitudes_ref.fecha_Asignacion desc) as Destino,
idSolicitudes_Ref,tblrefacciones.idrefacciones As idrefacciones,tblrefacciones.idcondicion As idcondicion,
idDestino,tblrelacion.clave, tblrelacion.linea, tblrelacion.modelo_terminal,no_inventario as inventario, 
cant,tblrelacion.descripcion,tblrelacion.marca,tblrelacion.modelo,serie,nombre_condicion,tblSolicitudes_Ref.comentarios,"

        sql = sql & "   tblPosiciones.nombre As posicion,tblSolicitudes_Ref.Fecha_Registro,Correos_Enviados,zona  
                        from  tblSolicitudes_Ref"
        sql = sql & " inner join  tblRefacciones On idRef_asignada = idrefacciones"
        sql = sql & " inner join tblcondiciones On idcondiciones= idcondicion"
        sql = sql & " inner Join tblposiciones On idposiciones = idalmacen "
        sql = sql & " inner Join tblrelacion On idrelacion = idrel "
        sql = sql & " inner join tblorigenes On idorigenes = idDestino"
        sql = sql & " where estado_ref =5 and tblSolicitudes_Ref.estado = 2"
        ' Errors are swallowed here; Consultar already shows its own message when the fill fails.
        Try
            Consultar(sql)
        Catch ex As Exception

        End Try
        ' The columns exist only after a successful bind, so the hiding is wrapped to survive an
        ' empty or failed load. Hidden columns are still read by the selection methods.
        Try
            Grid.Columns("idSolicitudes_Ref").Visible = True
            Grid.Columns("idrefacciones").Visible = False
            Grid.Columns("idcondicion").Visible = False
            Grid.Columns("idDestino").Visible = False
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Like getrows, but the update also counts reminders: a null Correos_Enviados becomes 1,
    ''' otherwise it goes up by one. Selecting requests 10 and 12 adds " idsolicitudes_ref = 10 or
    ''' idsolicitudes_ref = 12" to the where clause.
    ''' </summary>
    Private Function getrowm() As Boolean
        Dim r As Integer
        act = "update tblSolicitudes_Ref set Correos_Enviados = iif(Correos_Enviados is null,1,Correos_Enviados+1), estado = 3 where "
        r = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If r > 0 Then

            posiciones = ""
            idselecv = ""
            idcond = ""
            idfolios = ""

            Dim tdeta As New System.Text.StringBuilder
            Dim de As String = ""
            Dim dest As String = ""
            dist = False

            For i = 0 To r - 1
                idselecv = idselecv & Grid.SelectedRows(i).Cells("idrefacciones").Value & ","
                idcondv = idcondv & Grid.SelectedRows(i).Cells("idcondicion").Value & ","
                iddestv = iddestv & Grid.SelectedRows(i).Cells("idDestino").Value & ","
                idsolv = idsolv & Grid.SelectedRows(i).Cells("idSolicitudes_Ref").Value & ","
                If i = 0 Then
                    act = act & " idsolicitudes_ref = " & Grid.SelectedRows(i).Cells("idSolicitudes_Ref").Value
                Else
                    act = act & " or idsolicitudes_ref = " & Grid.SelectedRows(i).Cells("idSolicitudes_Ref").Value
                End If
                de = Grid.SelectedRows(i).Cells("idDestino").Value
                destinoo = Grid.SelectedRows(i).Cells("Destino").Value
                If i = 0 Then
                    dest = de
                Else
                    ' Every row is compared with the first row's destination, so a single mismatch
                    ' anywhere sets dist.
                    If de <> dest Then
                        dist = True
                    End If

                End If
                posiciones = posiciones & Grid.SelectedRows(i).Index.ToString & ","

            Next
            ' A reminder goes to one destination's address, so a mixed selection is refused and
            ' the caller sends nothing.
            If dist = True Then
                MessageBox.Show("Solo puede asignar un destino para el recordatorio")
                Return False
            End If
            Return True
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the same selection fields as getrowm, with an update that only sets estado to 3. It
    ''' does not refuse mixed destinations; dist is passed on to the assignment form instead.
    ''' </summary>
    Private Function getrows() As Boolean
        Dim rows As Integer = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        act = "update tblSolicitudes_Ref set estado = 3 where "
        If rows > 0 Then
            posiciones = ""
            idselecv = ""
            idcond = ""
            idcondv = ""
            iddestv = ""
            idsolv = ""
            idfolios = ""
            Dim tdeta As New System.Text.StringBuilder
            Dim de As String = ""
            Dim dest As String = ""
            dist = False
            For i = 0 To rows - 1
                idselecv = idselecv & Grid.SelectedRows(i).Cells("idrefacciones").Value & ","
                idcondv = idcondv & Grid.SelectedRows(i).Cells("idcondicion").Value & ","
                iddestv = iddestv & Grid.SelectedRows(i).Cells("idDestino").Value & ","
                idsolv = idsolv & Grid.SelectedRows(i).Cells("idSolicitudes_Ref").Value & ","
                de = Grid.SelectedRows(i).Cells("idDestino").Value
                destinoo = Grid.SelectedRows(i).Cells("Destino").Value
                If i = 0 Then
                    dest = de
                Else
                    If de <> dest Then
                        dist = True
                    End If

                End If
                If i = 0 Then
                    act = act & " idsolicitudes_ref = " & Grid.SelectedRows(i).Cells("idSolicitudes_Ref").Value
                Else
                    act = act & " or idsolicitudes_ref = " & Grid.SelectedRows(i).Cells("idSolicitudes_Ref").Value
                End If
                posiciones = posiciones & Grid.SelectedRows(i).Index.ToString & ","

            Next
            Return True
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs the query through a SqlDataAdapter on the AccesoBD connection string and binds the
    ''' first table of the filled DataSet to the grid.
    ''' </summary>
    Public Sub Consultar(consulta As String)
        Dim miConexBD As New AccesoBD
        Dim sConeBD As String = ""
        Dim sSQL As String = ""

        sSQL = consulta
        sConeBD = miConexBD.Cadena
        Dim daDatos As New SqlClient.SqlDataAdapter(sSQL, sConeBD)
        Dim dsDatos As New DataSet()
        Try

            daDatos.Fill(dsDatos, "tabla1")
            daDatos.Dispose()
            Grid.DataSource = dsDatos.Tables(0)
        Catch ex As Exception
            daDatos.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' The total is the grid's row count minus one, so a grid showing 5 rows reports
            ' "Total: 4".
            lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Uses the default instance of frmAsignarguiamov. If no row is selected, getrows shows its
    ''' message and the form is not opened.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Dim frm As frmAsignarguiamov
        frm = frmAsignarguiamov
        If getrows() Then
            frm.idcond = idcond
            frm.MdiParent = frmPrincipalEx
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.Show()
            frm.multiple = True
            frm.multref = idselecv
            frm.dist = dist
            frm.multcond = idcondv
            frm.multsol = idsolv
            frm.multdest = iddestv
            frm.pos = posiciones
            frm.destin = destinoo
            frm.actualiza = act
        End If
        ' Clears only the local reference; the shown form stays open.
        frm = Nothing
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim destino, tabla, saludo, mensaje As String

        ' getrowm returning False, for no selection or mixed destinations, skips the whole mail.
        If getrowm() Then
            destino = destinoo
            tabla = ""
            saludo = "Por este medio se le notifica que puede pasar por las refacciones:"
            mensaje = "Recordatorio"


            tabla = ""
            tabla = tabla & "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
            tabla = tabla & " <tr>"
            tabla = tabla & " <th bgcolor=""#006600"">INVENTARIO</th>"
            tabla = tabla & " <th bgcolor=""#006600"">CANT</th>"
            tabla = tabla & " <th bgcolor=""#006600"">DESCRIPCION</th>"
            tabla = tabla & " <th bgcolor=""#006600"">MARCA</th>"
            tabla = tabla & " <th bgcolor=""#006600"">MODELO</th>"
            tabla = tabla & " <th bgcolor=""#006600"">SERIE</th>"
            tabla = tabla & " <th bgcolor=""#006600"">ORIGEN</th>"
            tabla = tabla & " <th bgcolor=""#006600"">DESTINO</th>"
            tabla = tabla & " <th bgcolor=""#006600"">OR</th>"
            tabla = tabla & " </tr>"
            Dim i As Integer = 0
            ' Because posiciones ends with a comma, Split leaves an empty last element, which the
            ' loop skips. For example, "3,7," gives three parts, and indices 0 and 1 are used.
            Dim ids As String() = posiciones.Split(CChar(","))

            For i = 0 To ids.Length - 2
                ' Each call returns the HTML for one table row, built from the grid row at that
                ' index and the chosen destination.
                tabla = tabla & frmAsignarguiamov.cargarowm(CInt(ids(i)), destino)
            Next

            Dim de, nombre, puesto As String
            de = ""
            nombre = ""
            puesto = ""
            ' If the user lookup fails, the sender fields stay empty and the mail form still
            ' opens.
            Try
                Dim funid As String
                funid = lfidUser(GetSetting("ControldeActivos", "General", "Usu"))
                Dim row As String()
                ' getdatos2 returns the three columns joined by "|", so row(0) to row(2) follow
                ' the order of the select list.
                row = getdatos2("select funNombre_Usuario, fun_mail,funPuesto  " &
                                    " from tblFuncionarios where funId = " & funid, 3).Split(CChar("|"))
                de = row(0)
                nombre = row(1)
                puesto = row(2)
            Catch ex As Exception

            End Try

            tabla = tabla & "</table>"

            Dim corr As String

            ' The address is taken from this request's idDestino, which all selected rows share.
            corr = getdato("select correo as dato from tblorigenes where idorigenes = " & Grid.SelectedRows(0).Cells("idDestino").Value, "dato")
            ' Spaces are removed and semicolons become commas, so a stored list "a; b" becomes
            ' "a,b".
            corr = corr.Replace(" ", "")
            corr = corr.Replace(";", ",")
            With frmmail_refacciones
                .iscod = True
                .asunto = mensaje
                .para = corr
                .saludo = saludo
                .mensaje = saludo
                .tabla = tabla
                .MdiParent = frmPrincipalEx
                .Location = Me.Location
                .de = de
                .nombre = nombre
                .puesto = puesto
                .StartPosition = FormStartPosition.Manual
                ' Show does not wait for the mail form, so the reload below runs while it is still
                ' open. The update waits for the mail: the form runs it, and reloads, once the mail has gone.
                .Show()
                ' Copying act into a local keeps this selection's update for the callback, even if
                ' act is rebuilt by another selection before the mail is sent.
                Dim actualiza As String = act
                .alEnviar = Sub()
                                pfExecQuery(actualiza, Nothing)
                                cargar()
                            End Sub
            End With

            ' The wait cursor covers the reload. The selected requests still appear until the
            ' callback has run the update.
            Me.Cursor = Cursors.WaitCursor
            cargar()
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
