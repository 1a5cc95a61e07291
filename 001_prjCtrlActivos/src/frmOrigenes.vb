''' <summary>
''' A Windows Forms screen that maintains the tblOrigenes table: it lists rows in Grid, copies the
''' row the user enters into the edit fields, and inserts, updates or deletes rows through
''' pfExecQuery using SQL built from those fields. Three fields carry state between handlers. ismod
''' picks UPDATE or INSERT, anterior keeps the name as loaded for the rename duplicate check, and
''' idselec keeps the id used by update and delete. New or Modify must run before Save, because only
''' lfHabilitarControles(True) shows the Save and Cancel buttons; Save and Cancel return the form to
''' browse mode. Every change ends by re-querying the grid through Consultar, and one button applies
''' updates from an Excel sheet.
''' </summary>
Public Class frmOrigenes
    ''' <summary>
    ''' Set to False by New and True by Modify; Save reads it to choose between UPDATE and INSERT
    ''' and then resets it.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Name as loaded from the grid; in edit mode Save runs the duplicate count only when the typed
    ''' name differs from this value.
    ''' </summary>
    Dim anterior As String = ""
    ''' <summary>
    ''' Id of the row last entered in the grid, concatenated straight into the UPDATE and DELETE
    ''' text; it stays empty until a row has been entered.
    ''' </summary>
    Dim idselec As String = ""

    ''' <summary>
    ''' New clears the three text boxes but leaves CheckBox1, idselec and anterior as they were for
    ''' the last row entered.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
        txtcorreo.Text = ""
        txtresponsable.Text = ""
    End Sub

    ''' <summary>
    ''' True switches to edit mode: the toolbar actions are disabled, Save/Cancel are shown and the
    ''' grid is disabled, so RowEnter cannot overwrite fields mid-edit. False reverses all of this.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtcorreo.Enabled = pbolEnabled
        txtresponsable.Enabled = pbolEnabled
        CheckBox1.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        Grid.Enabled = Not pbolEnabled
        ' The permission check runs after the buttons are re-enabled, so whatever it sets on them
        ' takes effect last.
        If Not pbolEnabled Then lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
    End Sub

    ''' <summary>
    ''' Cancel does not reload the row, so edited text stays in the fields until another row is
    ''' entered.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' Cell names must match the tblOrigenes column names. Each optional column has its own Try, so
    ''' a value that cannot be converted, such as DBNull, blanks only that field. The outer Try
    ''' swallows any other failure (bad row index, missing name column), which can leave the fields
    ''' partly filled.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            idselec = Grid.Rows(pintRowIndex).Cells("idorigenes").Value
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre_origen").Value
            anterior = txtNombre.Text
            txtNombre.Tag = txtNombre.Text
            Try
                txtcorreo.Text = Grid.Rows(pintRowIndex).Cells("correo").Value
            Catch ex As Exception
                txtcorreo.Text = ""
            End Try
            Try
                txtresponsable.Text = Grid.Rows(pintRowIndex).Cells("responsable").Value
            Catch ex As Exception
                txtresponsable.Text = ""
            End Try
            Try
                ' The checkbox is ticked when the cell text contains "1": a value of 1 gives "1"
                ' and ticks it, 0 clears it, and DBNull makes CStr throw, which also clears it.
                If CStr(Grid.Rows(pintRowIndex).Cells("mantenimiento").Value).Contains("1") Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            Catch ex As Exception
                CheckBox1.Checked = False
            End Try

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' RowEnter also fires when the grid is rebound, so each Consultar reloads the fields from the
    ''' new current row.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Runs whatever SELECT text the caller passes, using the connection string from
    ''' AccesoBD.Cadena, and binds the first result table to the grid. If Fill fails, the error is
    ''' shown and the grid keeps its previous data source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim clsConexion As New AccesoBD
        Dim sConexion As String = ""
        Dim sql As String = ""

        sql = consulta
        sConexion = clsConexion.Cadena()

        Dim objDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sql, sConexion)
        Dim objDataSet As DataSet = New DataSet
        Try
            objDataAdapter.Fill(objDataSet, "tabla1")
            objDataAdapter.Dispose()
            Grid.DataSource = objDataSet.Tables(0)
        Catch ex As Exception
            objDataAdapter.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' If the result has no idorigenes column, this throws, the empty Catch swallows it,
            ' and the total label is left unchanged.
            Grid.Columns("idorigenes").Visible = False
            ' One is subtracted so the grid's new-row placeholder is not counted: 10 data rows
            ' show 11 grid rows and "Total: 10".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmOrigenes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only the initial load and the refresh after import sort by zona; the refreshes after
            ' save, delete and show-all do not.
            Consultar("Select * from tblOrigenes order by zona")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        txtNombre.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' An empty name exits while still in edit mode. Names are stored trimmed and upper-cased with
    ''' single quotes doubled, and searches and the import match them the same way.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If txtNombre.Text.Length <= 0 Then Exit Sub
        Dim sql, res As String
        sql = "" : res = "0"
        Dim mant As String = "0"
        If CheckBox1.Checked = True Then
            mant = "1"
        End If

        If ismod = True Then
            ' The raw texts are compared, so a change of case or spacing alone still triggers the
            ' duplicate count.
            If anterior <> txtNombre.Text Then
                Dim reg As Double = Val(lfGetDato("SELECT count(nombre_origen) as conteo FROM tblOrigenes WHERE nombre_origen = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo"))
                ' When the new name already exists, the method exits and the form stays in edit
                ' mode so the user can correct it.
                If reg > 0 Then
                    System.Windows.Forms.MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Exit Sub
                End If
            End If
            sql = ""
            sql &= " UPDATE tblOrigenes SET nombre_origen = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', mantenimiento = " & mant & ", responsable='" & txtresponsable.Text.ToUpper.Trim.Replace("'", "''") & "', correo='" & txtcorreo.Text.Trim.Replace("'", "''") & "'"
            sql &= " WHERE idorigenes = " & idselec

        Else
            ' IF NOT EXISTS makes the insert a no-op when the name is already present, so no
            ' duplicate row is added.
            sql &= "IF (NOT EXISTS(SELECT * FROM tblOrigenes WHERE nombre_origen = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
            sql &= "  BEGIN"
            sql &= " INSERT INTO tblOrigenes(nombre_origen, correo,responsable,mantenimiento) "
            sql &= " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "','" & txtcorreo.Text.Trim.Replace("'", "''") & "','" & txtresponsable.Text.ToUpper.Trim.Replace("'", "''") & "'," & mant & ") "
            sql &= "END"
        End If
        ' ismod is reset before the query runs, whatever the outcome.
        ismod = False
        Try
            res = pfExecQuery(sql, Nothing)
            ' Any result text that contains a "0" is reported as not saved.
            If res.Contains("0") Then
                System.Windows.Forms.MessageBox.Show("Datos no insertados")
            Else
                System.Windows.Forms.MessageBox.Show("Datos insertados correctamente!")
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error al insertar")
        End Try


        Try
            Consultar("Select * from tblOrigenes")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        ' The form returns to browse mode even when the save failed.
        lfHabilitarControles(False)
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub


    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the row whose id is in idselec, after a Yes/No confirmation; Delete is enabled only
    ''' in browse mode, so no mode switch is needed.
    ''' </summary>
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim sql, res As String
        sql = ""
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            sql = "DELETE FROM tblOrigenes where idorigenes = '" & idselec & "'"
            Try
                res = pfExecQuery(sql, Nothing)
                If res.Contains("0") Then
                    System.Windows.Forms.MessageBox.Show("Operación no realizada")
                Else
                    System.Windows.Forms.MessageBox.Show("Dato eliminado correctamente!")
                End If

            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("Error al eliminar")
            End Try

            Try
                Consultar("Select * from tblOrigenes")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub

    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Chr(13) is Enter, so pressing Enter runs the same LIKE search as cmdBusquedaNext.
        If e.KeyChar = Chr(13) Then
            Try
                Consultar("Select * from tblOrigenes where nombre_origen like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Consultar("Select * from tblOrigenes where nombre_origen like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Selects only the id and name; because idorigenes is still present, Consultar can hide it.
    ''' The UNION gathers ids from the four referencing tables into one column for the outer join.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim strSQL As String = ""
            strSQL &= " Select idorigenes , nombre_origen  "
            strSQL &= " From [tblOrigenes]  T1"
            strSQL &= " Left Outer Join"
            strSQL &= " (select idorigen as id from tblnuevaentrada union select iddestino from tblSalidas_salas union select iddestino from tblsalidas_manto_ref union select idDestino from tblSolicitudes_Ref) T2"
            strSQL &= " ON   T1.idorigenes  = T2.id "
            ' Keeps only origins that no entry names as its origin and no exit, maintenance exit or request as its destination.
            strSQL &= " where T2.id Is null"
            Consultar(strSQL)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Consultar("Select * from tblOrigenes")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Reads sheet hoj from the Excel file through the ACE OLE DB provider. For each row, it runs
    ''' an UPDATE on tabla that writes the columna3 and columna4 cells into columna_tabla3 and
    ''' columna_tabla4, where columna equals the hoja cell. Results are tallied as errors, ignored
    ''' or updated, and a summary is shown.
    ''' </summary>
    Private Sub catsimpleref4(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String, ByVal columna2 As String, ByVal columna_tabla As String, ByVal columna3 As String, ByVal columna_tabla3 As String, ByVal columna4 As String, ByVal columna_tabla4 As String)
        Dim insertados As Integer = 0
        Dim errores As Integer = 0
        Dim ingnorados As Integer = 0
        Dim contador As Integer
        Dim myconnectionOLEDB As OleDb.OleDbConnection
        Dim HojasEx_DataSet As DataSet
        Try
            myconnectionOLEDB = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim DataAdapter = New OleDb.OleDbDataAdapter("select * from [" & hoj & "$]", myconnectionOLEDB)
            DataAdapter.TableMappings.Add("Table", "Test")
            HojasEx_DataSet = New DataSet()
            DataAdapter.Fill(HojasEx_DataSet)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try
        Dim total As Integer = 0
        total = 0
        ' With 50 sheet rows, Maximum is 49 and the bar starts at 1; the floor of 1 keeps Maximum
        ' from dropping below Minimum when the sheet has one row or none.
        pgb.Maximum = Math.Max(HojasEx_DataSet.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        contador = 1
        pgb.Step = 1
        For Each fila As DataRow In HojasEx_DataSet.Tables(0).Rows
            total += 1
            ' The first row with a blank key column ends the loop, so rows after it are never
            ' read.
            If fila(hoja).ToString.Trim.ToUpper.Length > 0 Then
                If contador < 10 Then
                    contador += 1
                Else
                    contador = 1
                End If
                pgb.PerformStep()
                Application.DoEvents()
                'ACTUALIZAR

                Dim strSQL, msg As String
                strSQL = ""
                strSQL &= " UPDATE " & tabla & " set " & columna_tabla3 & " = '" & fila(columna3).ToString.Trim.ToUpper.Replace("'", "''") & "'," & columna_tabla4 & " = '" & fila(columna4).ToString.Trim.ToUpper.Replace("'", "''") & "'" & " where " & columna & " = '" & fila(hoja).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                msg = pfExecQuery(strSQL, Nothing)

                ' A "-" is checked first, so a result such as "-1" counts as an error rather than
                ' as ignored.
                If msg.Contains("-") Then
                    errores += 1
                ElseIf msg.Contains("0") Then
                    ingnorados += 1
                    Try
                        Dim f() As String = {tabla, fila(hoja).ToString.Trim.ToUpper, "ERROR", total.ToString}
                    Catch ex As Exception
                    End Try
                Else
                    insertados += 1
                End If
            Else

                Exit For
            End If
            Application.DoEvents()
        Next
        If errores > 0 Or ingnorados > 0 Then
            MessageBox.Show("Actualizados: " & insertados.ToString & ", errores: " & errores.ToString & ", ignorados: " & ingnorados.ToString)
        Else
            MessageBox.Show("Actualizado con éxito")
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ' FilterIndex 1 selects the .xlsx filter first.
        ofd.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "Import data from Excel file"


        Dim strFile As String

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            strFile = ofd.FileName
            ' Matches sheet column ORIGENES to nombre_origen and writes its CORREO and ZONA
            ' columns to the same-named table columns; MANTENIMIENTO is passed but not written by
            ' the UPDATE.
            catsimpleref4("tblorigenes", "nombre_origen", "ORIGENES", strFile, "ORIGENES", "MANTENIMIENTO", "MANTENIMIENTO",
                          "CORREO", "CORREO", "ZONA", "ZONA")
            Try
                ' Minimum is lowered before Value is set, because a Value below Minimum throws.
                pgb.Minimum = 0
                pgb.Value = 0
            Catch ex As Exception
            End Try
            Try
                Consultar("Select * from tblOrigenes order by zona")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            ' Restores the same browse state that Load sets up.
            txtNombre.Enabled = False
            Try
                lfHabilitarControles(False)
            Catch ex As Exception
            End Try
        End If

    End Sub
End Class
