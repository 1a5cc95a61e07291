Imports System.Data.OleDb
Imports Microsoft.Office.Interop
''' <summary>
''' Maintains the tblrelacion records that pair a line, description, brand and model with a clave, a
''' terminal model and a serial-number flag, and offers grid browsing, add, edit, delete, search,
''' Excel export and Excel import. On load, carga fills the four catalog combos and Consultar binds
''' the grid. Entering a grid row copies that record into the editor and stores idselec and
''' claveant, which the save and delete handlers depend on. New and Modify set ismod and switch to
''' edit mode through lfHabilitarControles, and Save uses ismod to choose between a checked UPDATE
''' and a guarded INSERT. Export writes SpreadsheetML to Flnm and then has Excel resave it as xlsx,
''' while import reads a worksheet through the ACE OLE DB provider and updates records by clave.
''' </summary>
Public Class frmrelaciones

    ''' <summary>
    ''' True while an existing record is being edited. Save reads it to choose UPDATE over INSERT
    ''' and to skip the first confirmation prompt, and it is reset to False after every save
    ''' attempt.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Holds the idrelacion of the grid row last entered. Update and delete place it in their WHERE
    ''' clauses, and the update duplicate check compares against it, so it must come from the row
    ''' being edited.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Holds the clave as it was loaded from the grid, so that Save repeats the clave-uniqueness
    ''' query only when the user has changed the clave.
    ''' </summary>
    Dim claveant As String = ""
    Dim colsel As String = ""
    ''' <summary>
    ''' Holds the path of the intermediate SpreadsheetML file. tsbExportar_Click sets it before
    ''' calling ExportToExcel, which opens its writer on this path, so the assignment has to happen
    ''' first.
    ''' </summary>
    Dim Flnm As String

    ''' <summary>
    ''' Clears only line, clave and terminal model. Description, brand, model and the serial
    ''' checkbox keep the values from the last selected row and become the defaults for the new
    ''' record.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        cblinea.Text = ""
        txtclave.Text = ""
        txtModeloTerminal.Text = ""
    End Sub

    ''' <summary>
    ''' Switches between browse mode (True hides Save/Cancel, enables New/Modify/Delete and the
    ''' grid) and edit mode. The grid is disabled while editing so that RowEnter cannot overwrite
    ''' the fields or idselec partway through an edit. The permission routine is called only when
    ''' returning to browse mode.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled
        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
        Me.cblinea.Enabled = pbolEnabled
        Me.Grid.Enabled = Not pbolEnabled
        If Not pbolEnabled Then
            Call mdlFunciones.lfVerificarPermisos(mdlFunciones.pEnumCatPermisos.ecpAreas)
        End If
    End Sub

    ''' <summary>
    ''' Leaves browse mode without restoring the fields. Edited text stays on screen until another
    ''' row is entered, and ismod keeps its current value until the next New or Modify sets it.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub

    ''' <summary>
    ''' Uses whatever record RowEnter last loaded, because idselec and claveant are not refreshed
    ''' here.
    ''' </summary>
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)

    End Sub

    ''' <summary>
    ''' Copies one grid row into the editor controls by column name. If any step throws, for example
    ''' a DBNull cell assigned to a text property or a row index with no data, the error is
    ''' swallowed and the fields after that point keep their previous values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            idselec = Grid.Rows(pintRowIndex).Cells("idrelacion").Value
            cblinea.Text = Grid.Rows(pintRowIndex).Cells("linea").Value
            ' The Tag keeps the loaded line text separately from what the user later types into
            ' the combo.
            cblinea.Tag = cblinea.Text
            cbdescripcion.Text = Grid.Rows(pintRowIndex).Cells("descripcion").Value
            cbmarca.Text = Grid.Rows(pintRowIndex).Cells("marca").Value
            cbmodelo.Text = Grid.Rows(pintRowIndex).Cells("modelo").Value
            txtclave.Text = Grid.Rows(pintRowIndex).Cells("clave").Value
            claveant = txtclave.Text
            ' The cell holds a database bit. VB compares the Object late-bound against True, so a
            ' DBNull value throws here and the Catch ends the method.
            If Grid.Rows(pintRowIndex).Cells("llevaserie").Value = True Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            txtModeloTerminal.Text = Grid.Rows(pintRowIndex).Cells("modelo_terminal").Value

            Console.WriteLine(Grid.Rows(pintRowIndex).Cells("llevaserie").Value)
            If Grid.Rows(pintRowIndex).Cells("llevaserie").Value = True Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Every row change in browse mode reloads the editor, which keeps idselec aligned with the
    ''' highlighted row.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs any SELECT and binds the first result table to the grid. The SqlDataAdapter opens and
    ''' closes its own connection from the string supplied by AccesoBD.Cadena. When the query fails,
    ''' the message is shown and the grid keeps its previous data source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim db As New TortebexInfoSystem.AccesoBD
        Dim constr As String = ""
        Dim strQuery As String = ""
        strQuery = consulta

        constr = db.Cadena 'Llamda a la funcion que devuelve la cadena de conexion
        Dim da As New SqlClient.SqlDataAdapter(strQuery, constr)
        Dim ds As New DataSet
        Try 'Open connection.
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0) 'Asociamos la tabla la Grid
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' Runs in a separate Try so a result set that has no idrelacion column still displays,
        ' only leaving the label unchanged.
        Try 'para ocultar la primera columna de la tabla
            Grid.Columns("idrelacion").Visible = False
            ' Shows one less than Rows.Count, which equals the record count when the grid displays
            ' its trailing new-row line. With 10 records that line makes Rows.Count 11, so the
            ' label reads "Total: 10".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Fills the line, description, brand and model combos from their catalog tables, giving each
    ''' its id as value and its name as text. Each load has its own Try, so one failing catalog
    ''' leaves the others filled.
    ''' </summary>
    Public Sub carga()
        Try
            Dim strSql As String = "select idlineas,nombre_linea from tblLineas order by nombre_linea"
            mdlFunciones.lfCargarCatalogoIDConsulta(Me.cblinea, "idlineas", "nombre_linea", strSql)
        Catch ex As Exception
        End Try
        Try
            Dim strSql As String = "select idDescripcion,nombredescripcion from [tblDescripcion_Ref]  order by nombredescripcion"
            mdlFunciones.lfCargarCatalogoIDConsulta(Me.cbdescripcion, "idDescripcion", "nombredescripcion", strSql)
        Catch ex As Exception
        End Try
        Try
            Dim strSql As String = "select idmarcas_ref,nombre_marca_ref from tblmarcas_ref order by nombre_marca_ref"
            mdlFunciones.lfCargarCatalogoIDConsulta(Me.cbmarca, "idmarcas_ref", "nombre_marca_ref", strSql)
        Catch ex As Exception
        End Try
        Try
            ' DISTINCT is applied to the name and id pair together, so one model name stored under
            ' several ids produces several entries.
            Dim strSql As String = "select distinct(nombre_modelo_ref) as nombre_modelo_ref,idmodelos_ref from tblmodelos_ref order by nombre_modelo_ref"
            mdlFunciones.lfCargarCatalogoIDConsulta(Me.cbmodelo, "idmodelos_ref", "nombre_modelo_ref", strSql)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Order matters here: catalogs first so the combos can show loaded values, then the grid, then
    ''' browse mode, then import visibility.
    ''' </summary>
    Private Sub frmrelaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        carga()
        Try
            ' Only this first load selects the columns explicitly, in display order. Later
            ' refreshes use SELECT *, so column order then follows the table definition.
            Consultar("SELECT clave, linea, modelo_terminal, descripcion, marca, modelo, llevaserie, idrelacion from tblrelacion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        cblinea.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception
        End Try
        Try
            ' Looks up the profile id of the signed-in user for the business unit selected in the
            ' main form. If the unit combo has no selection, or the lookup fails, the Catch hides
            ' the import button.
            Dim permisos As Object = getdato2("SELECT idperfil as dato from tblUsuarios where usuNombre = '" & lfSqlTexto(frmPrincipalEx.user) & "' and idUnidadNegocio = " & frmPrincipalEx.comboun.SelectedValue.ToString & " ;", "dato")
            ' Import is shown only for profile ids 2001, 2002, 3003 and 15.
            If permisos = 2001 Or permisos = 2002 Or permisos = 3003 Or permisos = 15 Then
                tsbImportar.Visible = True
            Else
                tsbImportar.Visible = False
            End If
        Catch ex As Exception
            tsbImportar.Visible = False
        End Try
        Me.Cursor = Cursors.Default 'Change the cursor back to the default.

    End Sub

    ''' <summary>
    ''' A new record is confirmed here once. An update skips this prompt but gets its own summary
    ''' prompt later, so both paths ask the user once before writing.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If ismod = True OrElse MessageBox.Show("Está seguro de agregar esta relación?", "TortebexTrack", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            ' The flag is placed into the SQL as a bare literal, 1 or 0, for the bit column
            ' llevaserie.
            Dim serie As String = ""
            If CheckBox1.Checked = True Then
                serie = "1"
            Else
                serie = "0"

            End If
            ' An empty line aborts silently and the form stays in edit mode.
            If cblinea.Text.Length <= 0 Then

            Else
                Dim strsql As String = ""
                If ismod = True Then
                    ' String.Equals is case-sensitive, so changing only the letter case of the
                    ' clave also triggers the uniqueness query, which compares the upper-cased
                    ' clave.
                    If Not txtclave.Text.Trim.Equals(claveant.Trim) Then
                        If Val(lfGetDato("Select count(idrelacion) As conteo FROM tblrelacion WHERE clave = '" & lfSqlTexto(txtclave.Text.Trim.ToUpper) & "' ", "conteo")) > 0 Then
                            MessageBox.Show("la clave existe en la tabla de relaciones", "TortebexTrack")
                            Exit Sub
                        End If
                    End If
                    ' An update may keep its line, brand, model, description and serial
                    ' combination only if the record already holding it is the one being edited.
                    ' If lfGetDato returns that record's idrelacion, matching idselec after
                    ' trimming, the update goes ahead. Any other id rejects the save.
                    If Val(lfGetDato("SELECT count(idrelacion) as conteo FROM tblrelacion WHERE linea = '" & lfSqlTexto(cblinea.Text.Trim.ToUpper) & "' and marca='" & lfSqlTexto(cbmarca.Text.Trim.ToUpper) & "' and modelo= '" & lfSqlTexto(cbmodelo.Text.Trim.ToUpper) & "' and descripcion='" & lfSqlTexto(cbdescripcion.Text.Trim.ToUpper) & "' and [llevaserie]=" & serie, "conteo")) > 0 Then
                        If lfGetDato("SELECT idrelacion as conteo FROM tblrelacion WHERE linea = '" & lfSqlTexto(cblinea.Text.Trim.ToUpper) & "' and marca='" & lfSqlTexto(cbmarca.Text.Trim.ToUpper) & "' and modelo= '" & lfSqlTexto(cbmodelo.Text.Trim.ToUpper) & "' and descripcion='" & lfSqlTexto(cbdescripcion.Text.Trim.ToUpper) & "' and [llevaserie]=" & serie, "conteo").Trim = idselec.Trim Then

                        Else
                            MessageBox.Show("Esta relación existe en la tabla", "TortebexTrack")
                            Exit Sub
                        End If

                    End If
                    strsql = ""

                    ' Line, brand, model and description are trimmed and upper-cased. Clave and
                    ' terminal model are written exactly as typed.
                    strsql = strsql & " UPDATE tblrelacion SET linea = '" & lfSqlTexto(cblinea.Text.Trim.ToUpper) & "', marca='" & lfSqlTexto(cbmarca.Text.Trim.ToUpper) & "', modelo= '" & lfSqlTexto(cbmodelo.Text.Trim.ToUpper) & "', descripcion='" & lfSqlTexto(cbdescripcion.Text.Trim.ToUpper) & "',llevaserie = " & serie & ",clave = '" & lfSqlTexto(txtclave.Text) & "',modelo_terminal = '" & lfSqlTexto(txtModeloTerminal.Text) & "'"
                    strsql = strsql & " WHERE idrelacion = " & idselec
                    Dim carga As String = "No"
                    MessageBox.Show(serie)
                    ' carga only feeds the Yes/No text of the summary prompt. VB converts the
                    ' string serie to a number for this comparison.
                    If serie = 1 Then
                        carga = "Si"
                    End If
                    ' Answering No leaves before any write, keeping the form in edit mode with the
                    ' typed values.
                    If MessageBox.Show("¿Está seguro de guardar los cambios? " & vbNewLine & " Los siguientes datos serán guardados: " & vbNewLine & "Linea: " & cblinea.Text.Trim.ToUpper & vbNewLine & "Marca:" & cbmarca.Text.Trim.ToUpper & vbNewLine & "Modelo: " & cbmodelo.Text.Trim.ToUpper & vbNewLine & "Descripcion: " & cbdescripcion.Text.Trim.ToUpper & vbNewLine & "Lleva serie: " & carga & vbNewLine & "Clave: " & txtclave.Text & vbNewLine & "Modelo terminal: " & txtModeloTerminal.Text, "Tortebex-Track", MessageBoxButtons.YesNo) <> DialogResult.Yes Then
                        Exit Sub
                    End If
                Else
                    ' A new record needs a clave that no existing row uses.
                    If Val(lfGetDato("SELECT count(idrelacion) as conteo FROM tblrelacion WHERE clave = '" & lfSqlTexto(txtclave.Text.Trim.ToUpper) & "' ", "conteo")) > 0 Then
                        MessageBox.Show("la clave existe en la tabla de relaciones", "TortebexTrack")
                        Exit Sub
                    End If
                    ' Unlike the update check, this one ignores llevaserie, so a combination
                    ' already stored with either flag value blocks the insert.
                    If Val(lfGetDato("SELECT COUNT(linea) as dato FROM tblrelacion WHERE linea = '" & lfSqlTexto(cblinea.Text.Trim.ToUpper) & "' and marca='" & lfSqlTexto(cbmarca.Text.Trim.ToUpper) & "' and modelo= '" & lfSqlTexto(cbmodelo.Text.Trim.ToUpper) & "' and descripcion='" & lfSqlTexto(cbdescripcion.Text.Trim.ToUpper) & "'", "dato")) > 0 Then
                        MessageBox.Show("Esta relación existe con otra clave", "TortebexTrack")
                        Exit Sub
                    End If
                    ' Repeats the duplicate test inside the same batch, so a matching row added
                    ' between the checks above and this statement prevents the INSERT.
                    strsql = strsql & "IF (NOT EXISTS(SELECT * FROM tblrelacion WHERE linea = '" & lfSqlTexto(cblinea.Text.Trim.ToUpper) & "' and marca='" & lfSqlTexto(cbmarca.Text.Trim.ToUpper) & "' and modelo= '" & lfSqlTexto(cbmodelo.Text.Trim.ToUpper) & "' and descripcion='" & lfSqlTexto(cbdescripcion.Text.Trim.ToUpper) & "'))"
                    strsql = strsql & "  BEGIN"
                    strsql = strsql & " INSERT INTO tblrelacion(linea,descripcion,marca,modelo,llevaserie,clave, modelo_terminal) "
                    strsql = strsql & " VALUES('" & lfSqlTexto(cblinea.Text.Trim().ToString().ToUpper) & "','" & lfSqlTexto(cbdescripcion.Text.Trim().ToString().ToUpper) & "','" & lfSqlTexto(cbmarca.Text.Trim().ToString().ToUpper) & "','" & lfSqlTexto(cbmodelo.Text.Trim().ToString().ToUpper) & "'," & serie & ",'" & lfSqlTexto(txtclave.Text) & "','" & lfSqlTexto(txtModeloTerminal.Text) & "') "
                    strsql = strsql & "END"

                End If
                Try

                    ' The text returned by pfExecQuery is treated as a failure whenever it
                    ' contains the character 0.
                    strsql = pfExecQuery(strsql, Nothing) 'Ejecutamos la consulta,primero la cadena SQL y segundo los parametros
                    If strsql.Contains("0") Then
                        MessageBox.Show("Datos no insertados")
                    ElseIf ismod = True Then
                        MessageBox.Show("Datos actualizados correctamente!")
                    Else
                        MessageBox.Show("Datos insertados correctamente!")
                        ' A newly inserted relation also gets a tblbmc row keyed by the same
                        ' clave, with the description as component, 1 as sub-key and N/A as
                        ' subcomponent. This happens only when the relation insert reports
                        ' success.
                        strsql = pfExecQuery("insert into tblbmc(clavecom,componente,clavesub,subcomponente,clave1,clave2)values('" & lfSqlTexto(txtclave.Text) & "','" & lfSqlTexto(cbdescripcion.Text.Trim().ToString().ToUpper) & "',1,'N/A','" & lfSqlTexto(txtclave.Text) & "','');", Nothing)
                        If strsql.Contains("0") Then
                            MessageBox.Show("Datos BMC no insertados, consulte al administrador del sistema")
                        Else
                            MessageBox.Show("Configurado con éxito")

                        End If
                    End If
                Catch
                    MessageBox.Show("Error al insertar")
                End Try
                ' Whatever the outcome of the write, the mode resets, the grid reloads with SELECT
                ' *, and the form returns to browse mode.
                ismod = False
                Try
                    Consultar("Select * from tblrelacion")
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
                lfHabilitarControles(False)

            End If
        End If
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the record in idselec without asking for confirmation. Deletion is refused while any
    ''' tblrefacciones row has an idrel equal to that id. The grid reloads whether the delete
    ''' succeeded or not.
    ''' </summary>
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim strsql As String = ""

        If Val(lfGetDato("Select count(idrel) as conteo from tblrefacciones where idrel = '" & lfSqlTexto(idselec) & "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de refacciones", "TortebexTrack")
            Exit Sub
        End If
        strsql = "DELETE FROM tblrelacion where idrelacion = '" & lfSqlTexto(idselec) & "'"

        Try
            strsql = pfExecQuery(strsql, Nothing)  'Ejecutamos la consulta,primero la cadena SQL y segundo los parametros
            If strsql.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")

            End If
        Catch
            MessageBox.Show("Error al eliminar")
        End Try
        Try
            Consultar("Select * from tblrelacion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the grid on the column named in txtcolumna, matching rows that contain the
    ''' upper-cased search text anywhere in that column. For example, typing "cab" with column marca
    ''' gives LIKE '%CAB%'.
    ''' </summary>
    Private Sub buscar()
        If txtcolumna.Text.Length <= 0 Then
            MessageBox.Show("Seleccione antes la columna")
            Exit Sub
        End If
        Try
            Consultar("Select * from tblrelacion where " & txtcolumna.Text & " like '%" & lfSqlTexto(txtbus.Text.Trim.ToUpper()) & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then 'aquí se especifica que se pulse enter para realizar la búsqueda
            buscar()
        End If
    End Sub
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        buscar()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        Me.Cursor = Cursors.WaitCursor
        carga()
        Try
            Consultar("Select * from tblrelacion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        cblinea.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
        Try
            Dim column As String = sender.columns(e.ColumnIndex).headercell.value
            colsel = column
            txtcolumna.Text = colsel
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Imports from the worksheet named Relaciones in the chosen file. Refresh only repaints the
    ''' form, so the grid shows the updated values after the next reload or search.
    ''' </summary>
    Private Sub tsbImportar_Click(sender As Object, e As EventArgs) Handles tsbImportar.Click
        Me.Cursor = Cursors.WaitCursor 'Cambiamos nuestro cursor
        Dim ofd As New OpenFileDialog 'Creamos un abrir diálogo
        ofd.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "Import data from Excel file"

        If ofd.ShowDialog = DialogResult.OK Then
            Dim str As String
            str = ofd.FileName
            pgbProgreso.Value = 0
            Me.ActualizaDatos("Relaciones", str)
            Refresh()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
    End Sub

    ''' <summary>
    ''' Uses fixed paths under C:\ControlActivos. Existing output is deleted first, and a delete
    ''' failure is taken to mean the file is open in another program, which ends the export.
    ''' </summary>
    Private Sub tsbExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportar.Click
        Me.Cursor = Cursors.WaitCursor

        Flnm = "C:\ControlActivos\RELACIONES.xls"
        Dim flname As String = "C:\ControlActivos\RELACIONES.xlsx"
        'Borramos si existen los archivos
        Try
            If System.IO.File.Exists(Flnm) Then
                System.IO.File.Delete(Flnm)
            End If
            If System.IO.File.Exists(flname) Then
                System.IO.File.Delete(flname)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        'Si el Datagrid contiene registros
        If Grid.RowCount > 0 Then
            Dim appExcel As Excel.Application        'Clases de Excel para manipular el libro y hojas
            Dim libExcel As Excel.Workbook
            Dim hojExcel As Excel.Worksheet

            appExcel = New Excel.Application     'Abrimos una nueva instancia de Excel
            Dim missing As Object = System.Reflection.Missing.Value

            ' A failure while writing, opening or saving the workbook is reported, and Excel is still quit and released.
            Try
                ' ExportToExcel has to finish writing the file at Flnm before Excel opens that
                ' file as the workbook template.
                ExportToExcel(Grid) 'Pasamos el gridview que iniciará la exportación

                'Agregamos el libro y guardamos con formato de libro de Excel retirando la macro
                libExcel = appExcel.Workbooks.Add("C:\ControlActivos\RELACIONES.xls")
                ' Saves without an extension in the xlOpenXMLWorkbook format, producing the
                ' RELACIONES.xlsx that is opened at the end.
                libExcel.SaveAs("C:\ControlActivos\RELACIONES", Excel.XlFileFormat.xlOpenXMLWorkbook, missing, missing, False, False, _
                                Excel.XlSaveAsAccessMode.xlNoChange, Excel.XlSaveConflictResolution.xlUserResolution, True, _
                                missing, missing, missing)

                libExcel.Close(True, missing, missing)  'Cerramos y salvamos el libro
            Catch ex As Exception
                MessageBox.Show("No se pudo generar el archivo: " & ex.Message, "TortebexTrack")
            Finally
                ' Runs after both success and failure, so the Excel process is closed and its COM
                ' references are released.
                appExcel.Quit()         'Cerramos la aplicación

                limpiaObj(hojExcel)        'Limpiamos los objetos que hemos usado
                limpiaObj(libExcel)
                limpiaObj(appExcel)
            End Try
            Try
                ' Removes the intermediate SpreadsheetML file once the xlsx exists. If that delete
                ' fails the method returns early, so the xlsx is not opened and the cursor stays
                ' as a wait cursor.
                If System.IO.File.Exists(Flnm) Then
                    System.IO.File.Delete(Flnm)
                End If
            Catch ex As Exception
                Exit Sub
            End Try


        End If

        Try
            ' Opens the xlsx with its associated program. If the file is missing, the failure is
            ' ignored.
            Process.Start("C:\ControlActivos\RELACIONES.xlsx")
        Catch
        End Try
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Writes the grid as a SpreadsheetML document: one header row of column header texts, then one
    ''' row per grid row. Hidden columns such as idrelacion are included, because the loops go
    ''' through every column and every cell. Only the first five columns receive an explicit width.
    ''' The writer opens in append mode, so the caller must delete any earlier file first.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As DataGridView) 'Parametro DataGridView que preguntará
        '-------Esto se construye con la herencia de la etiqueta xml
        'ESTRUCTURA
        '<?xml version="1.0"?>
        '<?mso-application progid="Excel.Sheet"?>
        '<Workbook xmlns="urn:schemas-microsoft-com:office:spreadsheet">
        '<Styles>........</Styles>
        '    <Worksheet ss:Name="Consulta">
        '<Table>
        '    <Column ss:Width="100"/>
        '    <Column ss:Width="100"/>
        '    <Row ss:StyleID="ksg">
        'etiquetas para las columnas y celdas
        '<Cell ss:StyleID="hdr">     <Data ss:Type="String">         {0}     </Data> </Cell>

        Dim WorksheetXML As New System.IO.StreamWriter(Flnm, True)
        'Encabezado XML
        WorksheetXML.WriteLine("<?xml version=""1.0""?>")
        WorksheetXML.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        WorksheetXML.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        WorksheetXML.WriteLine("    <Styles>")
        WorksheetXML.WriteLine("        <Style ss:ID=""hdr"">")
        WorksheetXML.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        WorksheetXML.WriteLine("            <Borders>")
        WorksheetXML.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        WorksheetXML.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        WorksheetXML.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        WorksheetXML.WriteLine("            </Borders>")
        WorksheetXML.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        WorksheetXML.WriteLine("        </Style>")
        WorksheetXML.WriteLine("        <Style ss:ID=""ksg"">")
        WorksheetXML.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        WorksheetXML.WriteLine("            <Borders/>")
        WorksheetXML.WriteLine("            <Font ss:FontName=""Calibri""/>")
        WorksheetXML.WriteLine("        </Style>")
        WorksheetXML.WriteLine("        <Style ss:ID=""isi"">")
        WorksheetXML.WriteLine("            <Borders>")
        WorksheetXML.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        WorksheetXML.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        WorksheetXML.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        WorksheetXML.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        WorksheetXML.WriteLine("            </Borders>")
        WorksheetXML.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        WorksheetXML.WriteLine("        </Style>")
        WorksheetXML.WriteLine("    </Styles>")

        WorksheetXML.WriteLine("    <Worksheet ss:Name=""Relaciones"">")
        WorksheetXML.WriteLine("        <Table>")
        WorksheetXML.WriteLine("            <Column ss:Width=""100""/>")
        WorksheetXML.WriteLine("            <Column ss:Width=""100""/>")
        WorksheetXML.WriteLine("            <Column ss:Width=""100""/>")
        WorksheetXML.WriteLine("            <Column ss:Width=""100""/>")
        WorksheetXML.WriteLine("            <Column ss:Width=""100""/>")
        WorksheetXML.WriteLine("            <Row ss:StyleID=""ksg"">")

        Dim contador As Integer
        For contador = 0 To DGV.Columns.Count - 1
            ' DoEvents keeps the form responsive while large grids are written.
            System.Windows.Forms.Application.DoEvents()

            WorksheetXML.WriteLine("            <Cell ss:StyleID=""hdr"">")
            WorksheetXML.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(contador).HeaderText)
            WorksheetXML.WriteLine("            </Cell>")

        Next
        WorksheetXML.WriteLine("            </Row>")

        For Each row As DataGridViewRow In DGV.Rows
            System.Windows.Forms.Application.DoEvents()

            ' The grid's new-row line has Nothing in every cell, so it becomes an empty Row
            ' element.
            WorksheetXML.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            If Not row Is Nothing Then
                For Each celda As DataGridViewCell In row.Cells
                    If Not celda Is Nothing Then
                        ' A cell whose Value is Nothing writes no Cell element. DBNull values are
                        ' not Nothing and produce an empty string.
                        If Not celda.Value Is Nothing Then
                            System.Windows.Forms.Application.DoEvents()

                            Try
                                WorksheetXML.WriteLine("        <Cell ss:StyleID=""isi"">")
                                ' Escaping turns characters such as & and < into XML entities, so
                                ' text values cannot break the document. Header texts are written
                                ' without this step.
                                WorksheetXML.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(celda.Value.ToString))
                                WorksheetXML.WriteLine("        </Cell>")
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End If
                Next
            End If
            WorksheetXML.WriteLine("        </Row>")
        Next
        WorksheetXML.WriteLine("        </Table>")

        WorksheetXML.WriteLine("    </Worksheet>")
        WorksheetXML.WriteLine("</Workbook>")
        WorksheetXML.Close()
        WorksheetXML = Nothing

    End Sub
    ''' <summary>
    ''' Reads the whole worksheet into a DataSet through the ACE OLE DB provider, with HDR=YES so
    ''' the first sheet row supplies column names. It then updates tblrelacion by clave, with
    ''' columns taken by position: column 0 is the clave, column 2 the terminal model and column 3
    ''' the description. For example, a row with "A1" in column 0, "T5" in column 2 and "CABLE" in
    ''' column 3 sets descripcion to CABLE and modelo_terminal to T5 where clave is A1.
    ''' </summary>
    Private Function ActualizaDatos(ByVal hoja As String, ByVal fname As String) As String 'Poner aquí la cadena de conexión a excel del usuario,se pasa el nombre de la hoja de excel y el nombre del archivo xlsx
        'Declaramos la cadena de conexión a Excel 
        Dim ds As New DataSet
        Dim strCon As String = String.Format("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fname & ";Extended Properties=""Excel 8.0;HDR=YES"";")
        'Creamos el adaptador que trae los datos del libro en excel
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        Dim cmd As OleDbCommand
        'Creamos la conexión
        Dim cn As New OleDbConnection(strCon)
        Try
            'Traemos los datos del libro completo, aunque despues será necesario borrar aquellos que carezcan de relevancia
            cmd = New OleDbCommand("SELECT * FROM [" & hoja & "$]", cn)
            cn.Open() 'Abrimos la conexión 
            da.SelectCommand = cmd
            'Creamos un dataset para llenar el libro cargado
            ds = New DataSet
            da.Fill(ds)
        Catch ex As Exception
            ' A read failure shows the message and returns Nothing, before any update runs.
            MsgBox(ex.Message)
            Exit Function
        Finally
            If Not cn Is Nothing Then
                cn.Dispose() 'Destruimos el control
            End If
        End Try
        'Buscamos el número de registros para mostrar el número de campos a cargar
        Dim incSc As Integer = 0
        Dim cantsc As Integer = 0
        ' Counting the rows first gives the progress bar its maximum, so the second loop can
        ' advance it by one per row.
        For Each dataRow As DataRow In ds.Tables(0).Rows
            incSc = incSc + 1
        Next
        'Pasamos la consulta que insertará o pondra en estado correcto el registro ya sea nuevo o el existente
        pgbProgreso.Maximum = incSc
        incSc = 0
        For Each dataRow As DataRow In ds.Tables(0).Rows
            incSc = incSc + 1
            Try
                Application.DoEvents()
                pgbProgreso.Value = incSc
            Catch ex As Exception

            End Try
            Dim vstrSQL As String
            ' DBNull.ToString returns an empty string, so rows without a clave are skipped. They
            ' still count toward the finished total.
            If dataRow(0).ToString.Trim.ToUpper.Length > 0 Then
                vstrSQL = pfExecQuery("UPDATE tblrelacion SET descripcion='" & lfSqlTexto(dataRow(3)) & "', modelo_terminal = '" & lfSqlTexto(dataRow(2)) & "' where clave = '" & lfSqlTexto(dataRow(0)) & "';", Nothing)

            End If
        Next
        pgbProgreso.Value = pgbProgreso.Maximum
        ' The reported number is the count of rows read from the sheet, including skipped rows and
        ' claves that matched no record.
        MessageBox.Show("Terminado con éxito, " & incSc & " registros actualizados.")
        pgbProgreso.Value = 0
    End Function
    ''' <summary>
    ''' Releases one COM reference and then forces a garbage collection. The ByVal parameter is
    ''' cleared here, but the caller's variable still holds its reference. Passing Nothing makes
    ''' ReleaseComObject throw, and that exception is caught.
    ''' </summary>
    Private Sub limpiaObj(ByVal obj As System.Object) 'Libreria para liberar memoria
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            System.GC.Collect()
        End Try
    End Sub
    Private Function lfSqlTexto(ByVal pobjValor As Object) As String 'Duplica las comillas simples para usar el valor dentro de una cadena SQL
        ' Convert.ToString returns an empty string for both Nothing and DBNull, so empty
        ' spreadsheet cells become '' in the SQL. For example, O'NEIL becomes O''NEIL.
        Return Convert.ToString(pobjValor).Replace("'", "''")
    End Function
End Class
