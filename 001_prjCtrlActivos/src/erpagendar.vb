Imports System.Data.SqlClient

Public Class erpagendar

    ''' <summary>
    ''' Holds the idacuerdos value of the grid row most recently entered, as text. It stays empty
    ''' until a row is entered. The save path uses it in the update's where clause, and the cancel
    ''' path uses it for the ownership check and the delete.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Chooses the save path: when True, tsbNuevo_Click builds an update of the row in idselec;
    ''' when False, it builds an insert. It is set back to False on every save, before the query
    ''' runs.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' The query text passed in is replaced by the one built below, so every caller gets the same
    ''' listing. Only that listing includes idacuerdos, which the grid row handler reads.
    ''' </summary>
    Sub Consultar(consulta As String)
        Dim sSQL As String = ""
        ' Id of the logged-in user, found through lfidUser from the stored "Usu" setting. Val
        ' turns text with no leading digits into 0.
        Dim idusu As Integer = Val(lfidUser(GetSetting("ControldeActivos", "General", "Usu", "")))


        ' Each IIF shows the linked name only when its flag column is 1, and 'NA' or 'PROPIO'
        ' otherwise. The inner joins below still require matching contact, project, staff and
        ' client rows, even when a flag is 0.
        sSQL = sSQL & " select idacuerdos,Descripcion_Acuerdo as Tarea,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') AS Proyecto  "
        sSQL = sSQL & " ,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto"
        sSQL = sSQL & " ,IIF(isuser=1,tblFuncionarios.funNombre_Usuario,'PROPIO') AS Asignado_a"
        sSQL = sSQL & " ,Fecha_Acuerdo"
        sSQL = sSQL & " from tbl_acuerdos"
        sSQL = sSQL & " inner join tbl_contactos on idcontactos= idcontacto"
        sSQL = sSQL & " inner join tbl_proyectos on idproyectos= idproyecto"
        sSQL = sSQL & " inner join tblFuncionarios on funId = tbl_acuerdos.iduser"
        sSQL = sSQL & " inner join tbl_clientes on tbl_acuerdos.idcliente = idclientes"
        ' Lists tasks assigned to the user picked in txtuser, plus tasks created by the current
        ' user. For example, picked user 5 and logged-in user 2 yield rows with iduser=5 or
        ' idasigna=2.
        sSQL = sSQL & " where tbl_acuerdos.iduser=" & txtuser.SelectedValue.ToString & " or idasigna = " & idusu
        sSQL = sSQL & " order by tbl_acuerdos.iduser"

        consulta = sSQL


        Dim myAcceso As New AccesoBD
        Dim Cnx As String = ""
        Dim sql As String = ""

        sql = consulta
        Cnx = myAcceso.Cadena()

        ' The adapter opens and closes the connection itself during Fill, so no explicit
        ' connection is managed here.
        Dim da As New Data.SqlClient.SqlDataAdapter(sql, Cnx)
        Dim ds As New DataSet


        Try
            da.Fill(ds, "tabla1")
            da.Dispose()

            ' Binds the first filled table. If Fill throws, the grid keeps whatever it showed
            ' before and only the error message appears.
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()


            MessageBox.Show(ex.Message)

        End Try


        ' Kept in its own Try so that a missing column or data source does not raise an error
        ' after a failed load.
        Try
            Grid.Columns("idacuerdos").Visible = False

            ' Subtracts one, treating the last grid row as the blank entry row. Four tasks give
            ' five rows and show "Total: 4".
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString

        Catch ex As Exception

        End Try




    End Sub
    ''' <summary>
    ''' Reads the key from the hidden idacuerdos column. Any failure is swallowed, so idselec keeps
    ''' its previous value.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            idselec = Grid.Rows(pintRowIndex).Cells.Item("idacuerdos").Value

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' RowEnter fires whenever the current row changes, so idselec always follows the highlighted
    ''' row.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter


        lfCargarItemDesdeGrid(e.RowIndex)

    End Sub
    ''' <summary>
    ''' Only clears the task text box; the flag argument does not change what it does.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        txttarea.Text = ""

    End Sub
    ''' <summary>
    ''' Catalogs are loaded before the grid colors are set.
    ''' </summary>
    Private Sub erpagendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargar()

        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With

    End Sub
    Sub cargar()
        lfHabilitarControles(False)

        ' Fills the client list first; its change handler then loads the projects and contacts for
        ' the chosen client.
        lfCargarCatalogoIDConsulta(txtclientes, "idclientes", "dato", "select idclientes,Nombre_Comercial as dato from tbl_clientes")
        lfCargarCatalogoIDConsulta(txtuser, "funid", "dato", "select funid,funNombre_usuario as dato from tblFuncionarios")


    End Sub
    ''' <summary>
    ''' Saves the form as a task. The steps are: check the time, confirm, require text, build an
    ''' insert or update, optionally open the mail form, run the query, then reload the grid.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Dim resp As Boolean = False
        ' A zero hour needs its own confirmation. Answering Yes sets resp, which skips the general
        ' confirmation below.
        If horas.Value = 0 Then
            If (MessageBox.Show("La tarea no tiene hora, desea agregarla de cualquier manera?", "TortebexTrack", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                resp = True
            Else
                Exit Sub
            End If
        End If
        If resp = True OrElse (MessageBox.Show("Está seguro de agregar esta tarea?", "TortebexTrack", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
        Else
            Exit Sub
        End If
        ' The empty-text check runs only after the user has already confirmed.
        If txttarea.Text.Length <= 0 Then
            MessageBox.Show("Debe especificar una tarea")
            Exit Sub
        End If
        Dim sSQL As String = ""
        Dim idusu As Integer = Val(lfidUser(GetSetting("ControldeActivos", "General", "Usu", "")))


        If ismod = True Then

            Dim intContacto As Integer = 0
            Dim intProyecto As Integer = 0
            Dim intUsuario As Integer = 0
            ' The check boxes become 0/1 flags. The related ids are saved whatever the flags are,
            ' which is why the listing's joins still match them.
            If iscontacto.Checked = True Then
                intContacto = 1
            End If
            If isproyecto.Checked = True Then
                intProyecto = 1
            End If
            If isuser.Checked = True Then
                intUsuario = 1
            End If
            ' Pads single-digit values to two digits, so 9 becomes "09" and 14 stays "14".
            Dim hor As String = horas.Value.ToString
            If hor.Length = 1 Then
                hor = "0" & hor
            End If
            Dim min As String = minutos.Value.ToString
            If min.Length = 1 Then
                min = "0" & min
            End If
            ' Hours 9 and minutes 5 give "yyyyMMdd 09:05:00", using the first date selected in the
            ' calendar.
            Dim fech As String = (fecha.SelectionRange.Start.Date.ToString("yyyyMMdd") & " " & hor & ":" & min & ":00")

            ' The date text becomes a SQL CONVERT call with style 20, placed directly into the
            ' statement.
            fech = " CONVERT(DATETIME,'" & fech & "',20) "
            sSQL += " update tbl_acuerdos set "
            sSQL = sSQL & " Fecha_Acuerdo=" & fech & ",iscontacto=" & intContacto & ",idcontacto=" & txtcontactos.SelectedValue.ToString
            ' The text is upper-cased and trimmed, and each single quote is doubled so an
            ' apostrophe stays inside the SQL literal.
            sSQL = sSQL & " ,Descripcion_Acuerdo='" & txttarea.Text.ToUpper.Trim.Replace("'", "''") & "'"
            sSQL = sSQL & " ,isproyecto=" & intProyecto & ",idproyecto=" & txtproyectos.SelectedValue.ToString
            sSQL = sSQL & " ,isuser=" & intUsuario & ",iduser=" & txtuser.SelectedValue.ToString
            sSQL = sSQL & " ,idasigna=" & idusu & ",idcliente=" & txtclientes.SelectedValue.ToString
            ' Updates only the row whose key was last read from the grid.
            sSQL = sSQL & " where idacuerdos= " & idselec
        Else
            Dim intContacto As Integer = 0
            Dim intProyecto As Integer = 0
            Dim intUsuario As Integer = 0
            If iscontacto.Checked = True Then
                intContacto = 1
            End If
            If isproyecto.Checked = True Then
                intProyecto = 1
            End If
            If isuser.Checked = True Then
                intUsuario = 1
            End If
            Dim hor As String = horas.Value.ToString
            If hor.Length = 1 Then
                hor = "0" & hor
            End If
            Dim min As String = minutos.Value.ToString
            If min.Length = 1 Then
                min = "0" & min
            End If
            Dim fech As String = (fecha.SelectionRange.Start.Date.ToString("yyyyMMdd") & " " & hor & ":" & min & ":00")

            fech = " CONVERT(DATETIME,'" & fech & "',20) "
            ' The values appended below must follow this column order exactly.
            sSQL += "insert into tbl_acuerdos(Fecha_Acuerdo,iscontacto,idcontacto,Descripcion_Acuerdo,isproyecto,idproyecto,isuser,iduser,idasigna,idcliente)values("
            sSQL = sSQL & fech & "," & intContacto & "," & txtcontactos.SelectedValue.ToString
            sSQL = sSQL & ",'" & txttarea.Text.ToUpper.Trim.Replace("'", "''") & "'"
            sSQL = sSQL & "," & intProyecto & "," & txtproyectos.SelectedValue.ToString
            sSQL = sSQL & "," & intUsuario & "," & txtuser.SelectedValue.ToString
            sSQL = sSQL & "," & idusu & "," & txtclientes.SelectedValue.ToString
            sSQL += ")"

            ' Only when the task is assigned to another user, the mail form is filled with that
            ' user's stored address and shown. This happens before the insert itself runs.
            If isuser.Checked = True Then
                Dim correo As String = getdato("select fun_mail from tblfuncionarios where funid=" & txtuser.SelectedValue.ToString, "fun_mail")
                With frmmail_refacciones
                    .iscod = True
                    .asunto = "Tarea Asignada"
                    .para = correo
                    .saludo = "Hola " & txtuser.Text & " se te asigna una nueva actividad: " & txttarea.Text & " ingresa al sistema administrativo para ver detalles"
                    .mensaje = "Hola " & txtuser.Text & " se te asigna una nueva actividad: " & txttarea.Text & " ingresa al sistema administrativo para ver detalles."
                    ' Opens as a child of the main window, at this form's position.
                    .MdiParent = frmPrincipalEx
                    .Location = Location
                    .de = "recordatorios@agenda.example"
                    .StartPosition = FormStartPosition.Manual
                    .Show()
                End With

            End If

        End If

        ' Reset before running the query, so a failed update still leaves the next save as an
        ' insert.
        ismod = False
        Try
            ' pfExecQuery's result text replaces sSQL. Any result containing the character "0" is
            ' reported as not saved; "1" is reported as success.
            sSQL = pfExecQuery(sSQL, Nothing)
            If sSQL.Contains("0") Then

                MessageBox.Show("Datos no insertados")
            Else
                MessageBox.Show("Datos insertados correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al insertar")
        End Try

        ' This query is passed to Consultar, which builds its own listing instead.
        sSQL = ""
        sSQL = sSQL & " select Descripcion_Acuerdo as Tarea,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') AS Proyecto  "
        sSQL = sSQL & " ,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto"
        sSQL = sSQL & " ,IIF(isuser=1,tblFuncionarios.funNombre_Usuario,'PROPIO') AS Asignado_a"
        sSQL = sSQL & " ,Fecha_Acuerdo"
        sSQL = sSQL & " from tbl_acuerdos"
        sSQL = sSQL & " inner join tbl_contactos on idcontactos= idcontacto"
        sSQL = sSQL & " inner join tbl_proyectos on idproyectos= idproyecto"
        sSQL = sSQL & " inner join tblFuncionarios on funId = tbl_acuerdos.iduser"
        sSQL = sSQL & " inner join tbl_clientes on tbl_acuerdos.idcliente = idclientes"
        sSQL = sSQL & " where iduser=" & txtuser.SelectedValue.ToString & " or idasigna = " & idusu
        sSQL = sSQL & " order by iduser"
        Consultar(sSQL)

        lfHabilitarControles(False)

    End Sub

    ''' <summary>
    ''' Deletes the selected task after confirmation, and only if the current user created it.
    ''' </summary>
    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click

        ' idselec is empty until a grid row has been entered.
        If idselec.Length <= 0 Then
            MessageBox.Show("Seleccione nuevamente el dato de la lista")
            Exit Sub
        End If
        If (MessageBox.Show("Está seguro de eliminar?", "TortebexTrack", MessageBoxButtons.YesNo) = DialogResult.Yes) Then


            Dim sSQL As String = ""
            Dim idusu As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

            ' The lookup returns the id only when the task exists and its idasigna matches the
            ' current user. An empty or zero result blocks the delete.
            If Val(getdato2("select idacuerdos as dato from tbl_acuerdos where idacuerdos=" & idselec & " and idasigna=" & Val(idusu), "dato")) <= 0 Then
                MessageBox.Show("Para cancelar un evento necesita ser la misma persona quien lo dió de alta")
                Exit Sub
            End If

            sSQL = "DELETE FROM tbl_acuerdos where idacuerdos = " & idselec
            Try
                sSQL = pfExecQuery(sSQL, Nothing)
                ' Uses the same "contains 0" rule as the save path to decide whether the delete
                ' took effect.
                If sSQL.Contains("0") Then

                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
            ' Refreshes the grid; as on save, Consultar uses its own query text.
            sSQL = ""
            sSQL = sSQL & " select Descripcion_Acuerdo as Tarea,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') AS Proyecto  "
            sSQL = sSQL & " ,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto"
            sSQL = sSQL & " ,IIF(isuser=1,tblFuncionarios.funNombre_Usuario,'PROPIO') AS Asignado_a"
            sSQL = sSQL & " ,Fecha_Acuerdo"
            sSQL = sSQL & " from tbl_acuerdos"
            sSQL = sSQL & " inner join tbl_contactos on idcontactos= idcontacto"
            sSQL = sSQL & " inner join tbl_proyectos on idproyectos= idproyecto"
            sSQL = sSQL & " inner join tblFuncionarios on funId = tbl_acuerdos.iduser"
            sSQL = sSQL & " inner join tbl_clientes on tbl_acuerdos.idcliente = idclientes"
            sSQL = sSQL & " where iduser=" & txtuser.SelectedValue.ToString & " or idasigna = " & idusu
            sSQL = sSQL & " order by iduser"
            Consultar(sSQL)

        End If
    End Sub

    ''' <summary>
    ''' Reloads the project and contact lists for the chosen client.
    ''' </summary>
    Private Sub txtclientes_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtclientes.SelectedValueChanged
        Try

            ' While the list is being bound, SelectedValue can be an object whose ToString is a
            ' type name containing a dot. Integer client ids contain no dot, so such values are
            ' skipped.
            If txtclientes.SelectedValue.ToString.Contains(".") = False Then

                lfCargarCatalogoIDConsulta(txtproyectos, "idproyectos", "dato", "select idproyectos,Nombre as dato from tbl_proyectos where idcliente=" & txtclientes.SelectedValue.ToString)
                Try
                    ' Wrapped separately so that a failure loading contacts leaves the already
                    ' loaded projects in place.
                    lfCargarCatalogoIDConsulta(txtcontactos, "idcontactos", "dato", "select idcontactos,nombre as dato from tbl_contactos where idcliente=" & txtclientes.SelectedValue.ToString)


                Catch ex As Exception

                End Try


            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Reloads the task grid whenever another user is picked, using the same dot guard as the
    ''' client list.
    ''' </summary>
    Private Sub txtuser_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtuser.SelectedValueChanged
        Dim sSQL As String = ""
        Dim idusu As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        If txtuser.SelectedValue.ToString.Contains(".") = False Then
            sSQL = sSQL & " select Descripcion_Acuerdo as Tarea,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') AS Proyecto  "
            sSQL = sSQL & " ,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto"
            sSQL = sSQL & " ,IIF(isuser=1,tblFuncionarios.funNombre_Usuario,'PROPIO') AS Asignado_a"
            sSQL = sSQL & " ,Fecha_Acuerdo"
            sSQL = sSQL & " from tbl_acuerdos"
            sSQL = sSQL & " inner join tbl_contactos on idcontactos= idcontacto"
            sSQL = sSQL & " inner join tbl_proyectos on idproyectos= idproyecto"
            sSQL = sSQL & " inner join tblFuncionarios on funId = tbl_acuerdos.iduser"
            sSQL = sSQL & " inner join tbl_clientes on tbl_acuerdos.idcliente = idclientes"
            sSQL = sSQL & " where tbl_acuerdos.iduser=" & txtuser.SelectedValue.ToString & " or idasigna = " & Val(idusu)
            sSQL = sSQL & " order by tbl_acuerdos.iduser"
            Consultar(sSQL)

        End If

    End Sub
End Class
