Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports TortebexInfoSystem

Public Class erpgiros
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' idselec holds the idgiros of the grid row last entered. UPDATE and DELETE are built from it,
    ''' so they act on whichever row had focus. It is empty until a row is entered.
    ''' </summary>
    Private idselec As String = ""
    ''' <summary>
    ''' ismod picks the branch in tsbGuardar_Click: True sends an UPDATE and False an
    ''' insert-if-absent. The Modificar and Nuevo buttons set it.
    ''' </summary>
    Private ismod As Boolean = False
    ''' <summary>
    ''' ant is the trimmed name captured when Modificar was pressed. The duplicate check runs only
    ''' when the edited name differs from it.
    ''' </summary>
    Private ant As String = ""

    ''' <summary>
    ''' Fills a DataSet using the connection string from AccesoBD and binds its first table to both
    ''' Grid and busca. A failed fill shows the error and keeps the earlier bindings.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim accesoDB1 As New AccesoBD
        Dim cadena As String = ""
        Dim Sentencia As String = ""
        Sentencia = consulta
        cadena = accesoDB1.Cadena()
        Dim da As New SqlDataAdapter(Sentencia, cadena)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Me.Grid.DataSource = ds.Tables(0)
            Me.busca.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        ' Hiding the key column and counting rows sit in their own Try, so a result without
        ' idgiros is ignored silently.
        Try
            Grid.Columns("idgiros").Visible = False
            ' One row is subtracted from the grid count, so 6 grid rows read "Total: 5".
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' Copies the row's Giro into txtNombre and its id into idselec. Any failure, such as a null
    ''' cell, keeps the previous values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows.Item(pintRowIndex).Cells("Giro").Value
            idselec = Grid.Rows.Item(pintRowIndex).Cells("idgiros").Value
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' True enters edit mode: Nuevo, Modificar and Eliminar are disabled, and Guardar and Cancelar
    ''' are shown. False returns to browse mode and then reapplies permissions, so they have the
    ''' last word on the buttons.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.Enabled = pbolEnabled

        Me.GroupBox1.Enabled = pbolEnabled


        If Not pbolEnabled Then
            lfVerificarPermisos(pEnumCatPermisos.epcMarcas)
        End If
    End Sub
    Private Sub erpgiros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfHabilitarControles(False)
        Try
            Me.Consultar("select * from tbl_Giros")
        Catch ex As Exception

        End Try


        With Me.Grid

            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With

    End Sub

    ''' <summary>
    ''' A blank name does nothing. Names are trimmed, uppercased and have quotes doubled, so "
    ''' o'hara" is stored as O'HARA.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If txtNombre.Text.Trim.Length > 0 Then
            Dim sql As String = ""


            If ismod = True Then
                If ant <> txtNombre.Text.Trim Then
                    ' A count above zero aborts before ismod is reset, so the form stays in edit
                    ' mode.
                    If Val(lfGetDato("SELECT count(Giro) as conteo FROM tbl_giros WHERE Giro = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                        Exit Sub
                    End If
                End If

                sql = ""

                sql = sql & " UPDATE tbl_giros SET Giro = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'"

                sql = sql & " WHERE idgiros = " & idselec
            Else

                ' IF NOT EXISTS lets the server skip a duplicate name, so the insert branch needs
                ' no separate check.
                sql = sql & "IF (NOT EXISTS(SELECT * FROM tbl_giros WHERE Giro = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                sql = sql & "  BEGIN"

                sql = sql & " INSERT INTO tbl_giros(Giro) "
                sql = sql & " VALUES('" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "') "


                sql = sql & "END"

            End If
            ' Reset before executing, so even a failed save leaves the next save to start from
            ' Nuevo or Modificar.
            ismod = False
            Try
                sql = pfExecQuery(sql, Nothing)
                ' The save counts as failed whenever the returned string contains a 0 anywhere.
                If sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                ' The grid is reloaded before returning to browse mode, so the new or renamed giro
                ' is listed.
                Me.Consultar("select * from tbl_Giros")
            Catch ex As Exception

            End Try

            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim sql As String = ""

            ' The row deleted is the one whose id was last loaded into idselec.
            sql = "DELETE FROM tbl_giros where idgiros = " & idselec


            Try
                sql = pfExecQuery(sql, Nothing)
                If sql.Contains("0") Then
                    MessageBox.Show("Operación no realizada")

                Else
                    MessageBox.Show("Dato eliminado correctamente!")

                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
            Try
                ' This reload selects only idgiros and Giro, unlike the select * used elsewhere.
                Me.Consultar("Select idgiros, Giro from tbl_giros")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        ant = txtNombre.Text.Trim
        lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' txtNombre is not cleared, so the selected name stays as the starting text.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)

    End Sub
    ''' <summary>
    ''' busca and Grid share the same DataTable, so setting busca.Filter is what narrows the grid.
    ''' </summary>
    Dim busca As New BindingSource
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        ' With text AB, the filter becomes Giro like '%AB%'.
        busca.Filter = "Giro like '%" & lfEscaparLike(Me.txtbus.Text).Replace("'", "''") & "%'"
        Me.Grid.Refresh()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Edits are discarded by returning to browse mode and reloading the table from the database.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
        Try
            Me.Consultar("select * from tbl_Giros")
        Catch ex As Exception

        End Try
    End Sub
End Class
