Imports OpenNETCF.Desktop
Imports System.Data
Imports System.Data.SqlClient
Imports AxMSWinsockLib
Imports System.Security.Cryptography

''' <summary>
''' A Windows Forms screen that lists, adds, edits and deletes rows of tbl_viaticos. Consultar binds
''' the table to Grid, and each RowEnter copies the current row into the input controls and stores
''' its id in idselec. Nuevo and Modificar switch the form into edit mode, and Modificar also sets
''' ismod. Guardar then builds an UPDATE when ismod is set or an INSERT otherwise. After a save or a
''' delete, the grid is reloaded and the form returns to browse mode, so idselec and ismod link row
''' selection, the toolbar buttons and the SQL that is built.
''' </summary>
Public Class erpViaticos
    ''' <summary>
    ''' Fill opens and closes its own connection from bd.Cadena and binds the first table of the
    ''' result. If the query fails, the message is shown and the grid keeps its previous data
    ''' source.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim bd As New AccesoBD
        Dim conexion As String = ""
        Dim cadena As String = ""
        cadena = consulta
        conexion = bd.Cadena
        Dim dataA As New Data.SqlClient.SqlDataAdapter(cadena, conexion)
        Dim ds As New DataSet
        Try
            dataA.Fill(ds, "tabla1")
            dataA.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            dataA.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' This is a separate block, so a missing idviaticos column only skips hiding the column
        ' and setting the count. The count is one less than the grid's rows, so 6 rows show
        ' "Total: 5".
        Try
            Grid.Columns("idviaticos").Visible = False
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' idselec holds the id of the row entered most recently, and the UPDATE and DELETE statements
    ''' put it in their WHERE clause. ismod chooses UPDATE over INSERT on save.
    ''' </summary>
    Dim idselec As String = ""
    Dim ismod As Boolean = False

    ''' <summary>
    ''' txtcliente is set before txtproyecto because changing the client reloads the project list,
    ''' which must hold the row's project before it can be selected. Any failure leaves the fields
    ''' only partly filled.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            Me.txtdescripcion.Text = Me.Grid.Rows(pintRowIndex).Cells("Descripcion_viaticos").Value
            idselec = Me.Grid.Rows(pintRowIndex).Cells("idviaticos").Value
            Me.txtdinero.Text = Me.Grid.Rows(pintRowIndex).Cells("Asignado").Value
            Me.txtcliente.SelectedValue = Me.Grid.Rows(pintRowIndex).Cells("idcliente").Value
            Me.txtproyecto.SelectedValue = Me.Grid.Rows(pintRowIndex).Cells("idproyecto").Value
            Me.txtusuario.SelectedValue = Me.Grid.Rows(pintRowIndex).Cells("idusuario").Value
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)

    End Sub

    ''' <summary>
    ''' A single flag sets the form mode. True enables the inputs and shows Guardar and Cancelar,
    ''' and False does the reverse and rechecks permissions.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        Me.tsbNuevo.Enabled = Not pbolEnabled

        Me.tsbModificar.Enabled = Not pbolEnabled

        Me.tsbEliminar.Enabled = Not pbolEnabled

        Me.tsbGuardar.Visible = pbolEnabled

        Me.tsbCancelar.Visible = pbolEnabled


        Me.txtdinero.Enabled = pbolEnabled
        Me.txtcliente.Enabled = pbolEnabled
        Me.txtdescripcion.Enabled = pbolEnabled
        Me.txtgastos.Enabled = pbolEnabled
        Me.txtproyecto.Enabled = pbolEnabled
        Me.txtusuario.Enabled = pbolEnabled
        Me.GroupBox1.Enabled = pbolEnabled


        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.epcMarcas)
        End If
    End Sub

    Private Sub erpViaticos_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        cargar()
        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With

    End Sub

    ''' <summary>
    ''' The grid loads first, then the user and client catalogs. Filling the client list can raise
    ''' SelectedValueChanged, which loads the projects.
    ''' </summary>
    Sub cargar()
        Call lfHabilitarControles(False)

        Try
            Consultar("select * from tbl_viaticos")

        Catch ex As Exception

        End Try
        lfCargarCatalogoIDConsulta(txtusuario, "funid", "dato", "select funid,funNombre_Usuario as dato from tblfuncionarios")
        lfCargarCatalogoIDConsulta(txtcliente, "idclientes", "dato", "select idclientes,Nombre_Comercial as dato from tbl_clientes")
    End Sub
    Private Sub tsbGuardar_Click(sender As System.Object, e As System.EventArgs) Handles tsbGuardar.Click
        ' With And, all three checks are evaluated. "12.5" passes the amount checks, while "" or
        ' "abc" shows the message at the bottom.
        If txtdinero.Text.Length > 0 And txtdescripcion.Text.Length > 0 And IsNumeric(txtdinero.Text.Trim()) Then
            Dim CadenaGuardar As String = ""
            If txtcliente.SelectedValue Is Nothing Or txtproyecto.SelectedValue Is Nothing Or txtusuario.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione el cliente, el proyecto y el usuario")
                Exit Sub
            End If

            If ismod Then
                Dim proyecto As String = "0"
                If isproyecto.Checked Then
                    proyecto = "1"
                End If
                CadenaGuardar = ""
                ' The description is trimmed, uppercased and has its quotes doubled, so "o'neil "
                ' becomes 'O''NEIL'.
                CadenaGuardar = CadenaGuardar & " UPDATE tbl_viaticos SET Descripcion_viaticos='" & txtdescripcion.Text.Trim().ToUpper().Replace("'", "''") & "',"
                CadenaGuardar = CadenaGuardar & "Asignado=@dinero,"
                CadenaGuardar = CadenaGuardar & "idcliente=" & txtcliente.SelectedValue.ToString() & ","
                CadenaGuardar = CadenaGuardar & "isproyecto=" & proyecto & ","
                CadenaGuardar = CadenaGuardar & "idproyecto=" & txtproyecto.SelectedValue.ToString() & ","
                CadenaGuardar = CadenaGuardar & "idusuario=" & txtusuario.SelectedValue.ToString() & " "
                CadenaGuardar = CadenaGuardar & "where idviaticos = " & idselec
            Else
                Dim proyecto As String = "0"
                If isproyecto.Checked Then
                    proyecto = "1"
                End If
                ' Resultado starts as an empty string, and the other values come from the checkbox
                ' and the selected values of the three combos.
                CadenaGuardar = " insert into tbl_viaticos(Descripcion_viaticos,Asignado,idcliente,isproyecto,idproyecto,Resultado,idusuario) "
                CadenaGuardar = CadenaGuardar & " VALUES('" & txtdescripcion.Text.Trim().ToUpper().Replace("'", "''") & "',@dinero," & txtcliente.SelectedValue.ToString() & "," & proyecto & "," & txtproyecto.SelectedValue.ToString() & ",''," & txtusuario.SelectedValue.ToString() & ") "

            End If
            ' The flag is cleared before the statement runs, so the next save is an insert even if
            ' this one fails.
            ismod = False
            Try
                ' The command starts with empty text and is opened here. pfExecQuery receives both
                ' the SQL and this command, which is the only place @dinero is defined.
                Using cn As SqlConnection = pfAbrirConexionEx(), cmd As New SqlCommand("", cn)
                    ' Asignado is text: the amount read as IsNumeric read it is stored as a number written with a point
                    cmd.Parameters.AddWithValue("@dinero", CDec(txtdinero.Text.Trim()).ToString(Globalization.CultureInfo.InvariantCulture))
                    cn.Open()
                    CadenaGuardar = pfExecQuery(CadenaGuardar, cmd)
                End Using


                ' Any result text that contains the character 0 is reported as not inserted.
                If CadenaGuardar.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If

            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                Consultar("select * from tbl_viaticos")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' The form returns to browse mode whether or not the save succeeded.
            lfHabilitarControles(False)

        Else
            MessageBox.Show("Ingrese el dinero asignado y la descripción de los viáticos")

        End If
    End Sub

    ''' <summary>
    ''' After confirmation, the delete is refused if the count lookup returns more than zero.
    ''' Otherwise the row with id idselec is deleted and the grid is reloaded.
    ''' </summary>
    Private Sub tsbEliminar_Click(sender As System.Object, e As System.EventArgs) Handles tsbEliminar.Click
        Dim resultado As DialogResult
        resultado = MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo)
        If resultado = DialogResult.Yes Then
            Dim CadenaGuardar As String = ""

            If Val(lfGetDato("Select count(Giro) as conteo from tbl_contactos where idgiro = " & idselec & "", "conteo")) > 0 Then
                MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de contactos", "TortebexTrack")
                Exit Sub
            End If
            CadenaGuardar = "DELETE FROM tbl_viaticos where idviaticos = " & idselec
            Try
                ' No command object is passed here because the statement has no parameters.
                CadenaGuardar = pfExecQuery(CadenaGuardar, Nothing)


                If CadenaGuardar.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If

            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try

            Try
                Consultar("select * from tbl_viaticos")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' The fields keep the values of the selected row, so the save updates that row through
    ''' idselec.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As System.Object, e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        Call lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' The inputs are cleared for a new record, but ismod is not changed here.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsbNuevo.Click
        Call lfHabilitarControles(True)
        txtdinero.Text = ""
        txtcliente.Text = ""
        txtdescripcion.Text = ""
        txtgastos.Text = ""
        txtproyecto.Text = ""
        txtusuario.Text = ""

    End Sub

    Private Sub txtcliente_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles txtcliente.SelectedValueChanged
        Try
            ' If no client is selected, SelectedValue is Nothing and ToString throws. The empty
            ' Catch then leaves the project list as it was.
            lfCargarCatalogoIDConsulta(txtproyecto, "idproyectos", "dato", "select idproyectos,Nombre as dato from tbl_proyectos where idcliente=" & txtcliente.SelectedValue.ToString())
        Catch ex As Exception

        End Try

    End Sub
End Class
