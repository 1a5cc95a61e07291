' Backs a form that lists, adds, edits and deletes events recorded against a client. Choosing a
' client in txtclientes fills the project and contact lists and reloads Grid through Consultar.
' Entering a grid row stores its id in idselec. The toolbar moves between view mode and edit mode
' through lfHabilitarControles, and ismod decides whether Guardar builds an UPDATE for idselec or
' an INSERT. Every successful save or delete re-runs the client's event query, so the grid
' reflects the database afterwards.
Imports System.Data.SqlClient
Public Class erpEventos
    ''' <summary>
    ''' Runs the given SELECT and binds its first table to Grid. A fill error is shown in a message
    ''' box and leaves the grid as it was.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim obj As New AccesoBD
        Dim mStrCon As String = ""
        Dim strSQL As String = ""
        strSQL = consulta
        mStrCon = obj.Cadena()
        Dim da As New SqlDataAdapter(strSQL, mStrCon)
        Dim Ds As New DataSet
        Try
            da.Fill(Ds, "tabla1")
            da.Dispose()
            Grid.DataSource = Ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' Hides the id column and shows Grid.Rows.Count minus one, so 5 grid rows display "Total:
        ' 4". Errors here are swallowed, for instance when a failed fill left no ideventos column.
        Try
            Grid.Columns("ideventos").Visible = False
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Id of the last row entered in the grid, kept as text because it is concatenated straight
    ''' into the UPDATE and DELETE WHERE clauses. It is empty until a row is entered.
    ''' </summary>
    Private idselec As String = ""
    ''' <summary>
    ''' True after Modificar is clicked. It is cleared by Cancelar and before each save executes, so
    ''' a failed update still returns to insert mode.
    ''' </summary>
    Private ismod As Boolean = False

    ''' <summary>
    ''' Copies the row's id into idselec and its Evento text into the edit box. Exceptions are
    ''' swallowed, so a failure on the second cell leaves idselec already updated.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(pintRowIndex As Integer)

        Try
            idselec = Convert.ToString(Grid.Rows(pintRowIndex).Cells("ideventos").Value)
            txtresultado.Text = Grid.Rows(pintRowIndex).Cells("Evento").Value
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter

        lfCargarItemDesdeGrid(e.RowIndex)

    End Sub

    ''' <summary>
    ''' True enters edit mode, showing Guardar and Cancelar and disabling the other toolbar buttons.
    ''' False does the reverse. Both directions clear txtresultado, so Modificar starts from an
    ''' empty result text.
    ''' </summary>
    Private Sub lfHabilitarControles(pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtresultado.Enabled = pbolEnabled

        txtresultado.Text = ""

    End Sub

    Private Sub erpEventos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar()
        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub
    ''' <summary>
    ''' Starts in view mode and loads every client into txtclientes, which in turn raises
    ''' SelectedValueChanged to load that client's data.
    ''' </summary>
    Public Sub cargar()
        lfHabilitarControles(False)
        lfCargarCatalogoIDConsulta(txtclientes, "idclientes", "dato", "select idclientes,Nombre_Comercial as dato from tbl_clientes")

    End Sub
    ''' <summary>
    ''' Evaluated once when the form instance is created, from the user name stored by GetSetting.
    ''' </summary>
    Private idfunc As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        txtresultado.Text = ""
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
        ismod = False
        txtresultado.Text = ""
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub txtclientes_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtclientes.SelectedValueChanged
        Try

            ' While the combo is being bound, SelectedValue can be a DataRowView whose ToString
            ' contains dots. The check lets only a plain numeric id through. A null SelectedValue
            ' throws and is swallowed by the outer Try.
            If (Not txtclientes.SelectedValue.ToString().Contains(".")) Then
                lfCargarCatalogoIDConsulta(txtproyectos, "idproyectos", "dato", "select idproyectos,Nombre as dato from tbl_proyectos where idcliente=" & txtclientes.SelectedValue.ToString)
                Dim SSQL As String = ""
                ' The IIF columns show the project or contact name only when the matching flag is
                ' 1, otherwise 'NA'. The left joins keep events that have no project, contact or
                ' user row.
                SSQL += " SELECT  ideventos,Evento,Fecha_Realizado,Medio,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') as Es_Proyecto,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto,funNombre_Usuario as Quien_Realiza"
                SSQL += " FROM tbl_eventos left join tbl_proyectos on idproyecto= idproyectos left join tbl_contactos on idcontacto = idcontactos left join tblFuncionarios on funId = tbl_eventos.iduser"
                SSQL += " where tbl_eventos.idcliente=" & txtclientes.SelectedValue.ToString
                Consultar(SSQL)

                Try
                    lfCargarCatalogoIDConsulta(txtcontactos, "idcontactos", "dato", "select idcontactos,nombre as dato from tbl_contactos where idcliente=" & txtclientes.SelectedValue.ToString) 'Catalogo 
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbGuardar_Click_1(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        ' noHayErrores is never set to True, so the confirmation dialog is always shown.
        Dim noHayErrores As Boolean = False
        If txtmedio.Text().Length <= 0 Then
            MessageBox.Show("Necesita seleccionar algún medio en el que contactó al cliente")
            Exit Sub
        End If
        If txtclientes.Text().Length <= 0 Then
            MessageBox.Show("Necesita seleccionar algún cliente antes de continuar")
            Exit Sub
        End If
        If noHayErrores OrElse MessageBox.Show("Está seguro de agregar este evento?", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' The result text is checked only after the user confirms, so an empty result still
            ' triggers the confirmation dialog first.
            If txtresultado.Text().Length <= 0 Then
                MessageBox.Show("Debe especificar un resultado")
                Exit Sub
            End If
            Dim SSQL As String = ""
            ' Val turns a non-numeric user id into 0, so CInt never fails on text.
            Dim idusuario As Integer = CInt(Val(lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))))
            If ismod Then
                Dim intContacto As Integer = 0
                Dim intProyecto As Integer = 0
                If iscontacto.Checked Then
                    intContacto = 1
                End If
                If isproyecto.Checked Then
                    intProyecto = 1
                End If

                Dim act As String = FechaSQL(Now)
                SSQL += " update tbl_eventos set "

                ' Convert.ToString of a null SelectedValue is empty and Val of that is 0, so with
                ' no contact chosen idcontacto is written as 0. The flag is still taken from the
                ' checkbox.
                SSQL += " Fecha_Realizado=" & act & ",iscontacto=" & intContacto & ",idcontacto=" & Val(Convert.ToString(txtcontactos.SelectedValue))

                ' The event text is trimmed, uppercased and has its single quotes doubled before
                ' it goes inside the SQL literal.
                SSQL += " ,Evento='" & txtresultado.Text.ToUpper.Trim.Replace("'", "''") & "'"

                SSQL += " ,isproyecto=" & intProyecto & ",idproyecto=" & Val(Convert.ToString(txtproyectos.SelectedValue))

                SSQL += " ,iduser=" & idusuario.ToString & ",idcliente=" & Val(txtclientes.SelectedValue.ToString)

                SSQL += " ,medio='" & txtmedio.Text.ToUpper.Trim & "'"

                ' Updates the row last entered in the grid, not necessarily the row that was
                ' visible when Modificar was clicked.
                SSQL += " where ideventos= " & idselec

            Else
                Dim intContacto As Integer = 0
                Dim intProyecto As Integer = 0
                If iscontacto.Checked Then
                    intContacto = 1
                End If
                If isproyecto.Checked Then
                    intProyecto = 1
                End If
                Dim act As String = FechaSQL(Now)
                SSQL += "insert into tbl_eventos(Fecha_Realizado,iscontacto,idcontacto,Evento,isproyecto,idproyecto,iduser,idasigna,idcliente,medio)values("

                SSQL += act & "," & intContacto & "," & Val(Convert.ToString(txtcontactos.SelectedValue))

                SSQL += ",'" & txtresultado.Text.ToUpper.Trim.Replace("'", "''") & "'"

                SSQL += "," & intProyecto & "," & Val(Convert.ToString(txtproyectos.SelectedValue))

                ' The current user is written both as iduser and as idasigna. The delete check
                ' later compares against idasigna.
                SSQL += "," & idusuario & ""

                SSQL += "," & idusuario

                SSQL += "," & Val(txtclientes.SelectedValue.ToString)

                SSQL += ",'" & txtmedio.Text.ToUpper.Trim & "'"

                SSQL += ")"

            End If
            ismod = False
            Try
                SSQL = pfExecQuery(SSQL, Nothing)
                ' The text returned by pfExecQuery counts as failure whenever it contains the
                ' character 0.
                If SSQL.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                ' Repeats the client filter and queries of SelectedValueChanged to refresh the
                ' project list and the grid after the save.
                If (Not txtclientes.SelectedValue.ToString().Contains(".")) Then
                    lfCargarCatalogoIDConsulta(txtproyectos, "idproyectos", "dato", "select idproyectos,Nombre as dato from tbl_proyectos where idcliente=" & txtclientes.SelectedValue.ToString) 'Catalogo 
                    SSQL = ""
                    SSQL += " SELECT  ideventos,Evento,Fecha_Realizado,Medio,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') as Es_Proyecto,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto,funNombre_Usuario as Quien_Realiza"
                    SSQL += " FROM tbl_eventos left join tbl_proyectos on idproyecto= idproyectos left join tbl_contactos on idcontacto = idcontactos left join tblFuncionarios on funId = tbl_eventos.iduser"
                    SSQL += " where tbl_eventos.idcliente=" & txtclientes.SelectedValue.ToString
                    Consultar(SSQL)
                End If

            Catch ex As Exception

            End Try

            lfHabilitarControles(False)
        End If


    End Sub

    Private Sub tsbEliminar_Click_1(sender As Object, e As EventArgs) Handles tsbEliminar.Click


        ' An empty idselec means no row has been entered since the form loaded.
        If (idselec.Length <= 0) Then
            MessageBox.Show("Seleccione nuevamente el dato de la lista")
            Exit Sub
        End If

        If MessageBox.Show("Está seguro de eliminar?", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim SSQL As String = ""
            Dim idusrs As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            Dim idCreador As Double = 0
            ' Looks for this event with idasigna equal to the current user. A result that Val
            ' reads as 0 or less blocks the delete, so only the user recorded at insert time can
            ' remove it.
            idCreador = Val(getdato2("select ideventos as dato from tbl_eventos where ideventos=" & idselec & " and idasigna=" & Val(idusrs), "dato"))
            If Not (idCreador > 0) Then
                MessageBox.Show("Para cancelar un evento necesita ser la misma persona quien lo dió de alta")
                Exit Sub
            End If
            SSQL = "DELETE FROM tbl_eventos where ideventos = " & idselec
            Try
                SSQL = pfExecQuery(SSQL, Nothing)
                If SSQL.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
            SSQL = ""
            SSQL += " SELECT  ideventos,Evento,Fecha_Realizado,Medio,IIF(isproyecto=1,tbl_proyectos.Nombre,'NA') as Es_Proyecto,IIF(iscontacto=1,tbl_contactos.Nombre,'NA') AS Contacto,funNombre_Usuario as Quien_Realiza"
            SSQL += " FROM tbl_eventos left join tbl_proyectos on idproyecto= idproyectos left join tbl_contactos on idcontacto = idcontactos left join tblFuncionarios on funId = tbl_eventos.iduser"
            ' Reloads the grid for the client still selected, so the deleted row disappears from
            ' the list.
            SSQL += " where tbl_eventos.idcliente=" & txtclientes.SelectedValue.ToString
            Consultar(SSQL)

        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Enables editing and marks the next save as an UPDATE of idselec. Because
    ''' lfHabilitarControles clears the result box, the text must be entered again.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        lfHabilitarControles(True)
        ismod = True
    End Sub
End Class
