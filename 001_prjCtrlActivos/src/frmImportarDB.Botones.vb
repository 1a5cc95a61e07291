Imports System.Data.OleDb

Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a two-column catalog sheet into tabla: column 0 of each row is the key written to
    ''' columnaID, column 1 the value written to columna. Each row is inserted when the key is
    ''' missing and updated otherwise, and the outcome is tallied into DataGridView1.
    ''' </summary>
    Private Sub catsimplerest(ByVal tabla As String, ByVal columnaID As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String)
        Dim cExcel As OleDbConnection
        Dim data As DataSet

        ' cont0, cont1 and cont2 count rows classed as new, repeated and failed. actual is the
        ' position of the current row in the sheet data, and blank rows are counted too.
        Dim cont0, cont1, cont2, actual As Integer
        Dim sqlquery As String

        'creamos la conexión
        Try
            ' hoja is read as a worksheet name, because the query below appends "$" to it.
            cExcel = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")

            ' Creamos el adaptador y le pasamos la consulta a realizar
            Dim adapter As New OleDbDataAdapter("select * from [" & hoja & "$]", cExcel)

            ' Lo hacemos que ponga el campo "Table" del Dataset a "Test"
            adapter.TableMappings.Add("Table", "Test")

            ' Creamos el objeto DataSet donde posteriormente tendremos los valores
            data = New DataSet()

            ' Rellenamos el dataset con los datos del DataAdapter
            adapter.Fill(data)
        Catch ex As Exception
            ' On any failure to open or read the workbook, the user sees the message and the
            ' method returns before touching the progress bar or the grid.
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try

        actual = 0
        ' pgb runs from 1 to at least 1. For example, a sheet with 101 data rows gives Maximum
        ' 100. One step per non-blank row then reaches 100 and stays there, because PerformStep
        ' caps Value at Maximum.
        pgb.Maximum = Math.Max(data.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        Dim stepinc As Integer = 1
        pgb.Step = 1
        For Each row As System.Data.DataRow In data.Tables(0).Rows

            ' actual is incremented before the blank check, so the row number reported on ERROR
            ' lines matches the row's position in the table.
            actual = actual + 1
            ' Rows whose key is empty after trimming are skipped without a query, a progress step
            ' or a count.
            If row.Item(0).ToString.Trim.ToUpper.Length <= 0 Then Continue For
            If stepinc < 10 Then
                stepinc = stepinc + 1
            Else
                stepinc = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()

            sqlquery = ""
            ' The key is trimmed, upper-cased and has single quotes doubled. For example, " ab'c "
            ' becomes 'AB''C' in the SQL. The same normalised key is used in the existence test,
            ' the insert and the update, so they always agree.
            sqlquery = sqlquery & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columnaID & " = '" & row.Item(0).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
            sqlquery = sqlquery & " BEGIN"
            sqlquery = sqlquery & " INSERT INTO " & tabla & "(" & columnaID & "," & columna & ") "
            sqlquery = sqlquery & " VALUES('" & row.Item(0).ToString.Trim.ToUpper.Replace("'", "''") & "','" & row.Item(1).ToString.Trim.ToUpper.Replace("'", "''") & "') "
            sqlquery = sqlquery & " END"
            sqlquery = sqlquery & " ELSE"
            sqlquery = sqlquery & " BEGIN"
            ' The update branch overwrites only the value column, which makes re-importing a sheet
            ' refresh existing names instead of duplicating keys.
            sqlquery = sqlquery & " UPDATE " & tabla & " SET " & columna & " = '" & row.Item(1).ToString.Trim.ToUpper.Replace("'", "''") & "' WHERE " & columnaID & "= '" & row.Item(0).ToString.Trim.ToUpper.Replace("'", "''") & "'"
            sqlquery = sqlquery & " END"
            ' The returned text of pfExecQuery replaces the SQL string. It is classified by
            ' content: a "-" is checked first and counts as repeated, then a "0" counts as an
            ' error, and anything else counts as new.
            sqlquery = pfExecQuery(sqlquery, Nothing)
            If sqlquery.Contains("-") Then
                cont1 = cont1 + 1

            ElseIf sqlquery.Contains("0") Then
                cont2 = cont2 + 1
                Try
                    ' Error rows hold the table, the key, the word ERROR and the row position, so
                    ' DataGridView1 needs at least four columns.
                    Dim cellas1() As String = {tabla, row.Item(0).ToString.Trim.ToUpper, "ERROR", actual.ToString}
                    DataGridView1.Rows.Add(cellas1)
                Catch ex As Exception

                End Try
            Else
                cont0 = cont0 + 1
            End If
        Next

        ' Each summary row has its own Try, so a grid failure on one of them does not stop the
        ' other two from being added.
        Try
            Dim cellas0() As String = {tabla, "", "REPETIDOS", cont1.ToString}
            DataGridView1.Rows.Add(cellas0)
        Catch ex As Exception

        End Try
        Try
            Dim cellas1() As String = {tabla, "", "NUEVOS", cont0.ToString}
            DataGridView1.Rows.Add(cellas1)
        Catch ex As Exception

        End Try
        Try
            Dim cellas2() As String = {tabla, "", "ERRORES", cont2.ToString}
            DataGridView1.Rows.Add(cellas2)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like catsimplerest, but for a one-column catalog. Column 0 of each row is inserted
    ''' into columna only when no row with that value exists, and an existing row is left unchanged.
    ''' </summary>
    Private Sub catsimple(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String)
        Dim cExcel As OleDbConnection
        Dim data As DataSet

        Dim cont0, cont1, cont2, actual As Integer
        Dim sqlquery As String

        'creamos la conexión
        Try
            cExcel = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")

            ' Creamos el adaptador y le pasamos la consulta a realizar
            Dim adapter As New OleDbDataAdapter("select * from [" & hoja & "$]", cExcel)

            ' Lo hacemos que ponga el campo "Table" del Dataset a "Test"
            adapter.TableMappings.Add("Table", "Test")

            ' Creamos el objeto DataSet donde posteriormente tendremos los valores
            data = New DataSet()

            ' Rellenamos el dataset con los datos del DataAdapter
            adapter.Fill(data)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try

        actual = 0
        ' Same progress scheme as catsimplerest: Maximum is the row count minus one, with a floor
        ' of 1.
        pgb.Maximum = Math.Max(data.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        Dim stepinc As Integer = 1
        pgb.Step = 1
        For Each row As System.Data.DataRow In data.Tables(0).Rows

            ' Blank rows still advance actual, so positions reported on ERROR lines count them.
            actual = actual + 1
            If row.Item(0).ToString.Trim.ToUpper.Length <= 0 Then Continue For
            If stepinc < 10 Then
                stepinc = stepinc + 1
            Else
                stepinc = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()

            sqlquery = ""
            ' The key is normalised (trimmed, upper-cased, quotes doubled) the same way for the
            ' existence test and the insert.
            sqlquery = sqlquery & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & row.Item(0).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
            sqlquery = sqlquery & "  BEGIN"
            sqlquery = sqlquery & " INSERT INTO " & tabla & "(" & columna & ") "
            sqlquery = sqlquery & " VALUES('" & row.Item(0).ToString.Trim.ToUpper.Replace("'", "''") & "') "
            ' "END" has no leading space, but the preceding VALUES fragment ends with a space, so
            ' the statement stays well formed.
            sqlquery = sqlquery & "END"
            ' There is no ELSE branch, so an existing value makes the batch do nothing. The
            ' returned text is then classified exactly as in catsimplerest.
            sqlquery = pfExecQuery(sqlquery, Nothing)
            If sqlquery.Contains("-") Then
                cont1 = cont1 + 1

            ElseIf sqlquery.Contains("0") Then
                cont2 = cont2 + 1
                Try
                    Dim cellas1() As String = {tabla, row.Item(0).ToString.Trim.ToUpper, "ERROR", actual.ToString}
                    DataGridView1.Rows.Add(cellas1)
                Catch ex As Exception

                End Try
            Else
                cont0 = cont0 + 1
            End If
        Next

        ' Summary rows REPETIDOS, NUEVOS and ERRORES follow the per-row ERROR lines for this table
        ' in DataGridView1.
        Try
            Dim cellas0() As String = {tabla, "", "REPETIDOS", cont1.ToString}
            DataGridView1.Rows.Add(cellas0)
        Catch ex As Exception

        End Try
        Try
            Dim cellas1() As String = {tabla, "", "NUEVOS", cont0.ToString}
            DataGridView1.Rows.Add(cellas1)
        Catch ex As Exception

        End Try
        Try
            Dim cellas2() As String = {tabla, "", "ERRORES", cont2.ToString}
            DataGridView1.Rows.Add(cellas2)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmdLimpiarDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiarDB.Click
        Cursor = Cursors.WaitCursor
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' The master checkbox copies its state to all 18 catalog checkboxes, so clearing it also
    ''' clears each individual choice.
    ''' </summary>
    Private Sub ctodo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctodo.CheckedChanged
        If ctodo.Checked Then
            ctp.Checked = True
            cca.Checked = True
            cta.Checked = True
            cem.Checked = True
            cun.Checked = True
            ccc.Checked = True
            cma.Checked = True
            cmo.Checked = True
            cde.Checked = True
            car.Checked = True
            cre.Checked = True
            cub.Checked = True
            ced.Checked = True
            cpi.Checked = True
            ces.Checked = True
            cec.Checked = True
            cfu.Checked = True
            cpu.Checked = True
        Else
            ctp.Checked = False
            cca.Checked = False
            cta.Checked = False
            cem.Checked = False
            cun.Checked = False
            ccc.Checked = False
            cma.Checked = False
            cmo.Checked = False
            cde.Checked = False
            car.Checked = False
            cre.Checked = False
            cub.Checked = False
            ced.Checked = False
            cpi.Checked = False
            ces.Checked = False
            cec.Checked = False
            cfu.Checked = False
            cpu.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Imports the simple catalogs from one workbook in a fixed order. pgbProgreso tracks the
    ''' catalog being processed, while pgb, driven inside the import helpers, tracks rows within it.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = 20
        pgbProgreso.Value = 0
        lblProgreso.Text = "Iniciando Importación."
        Application.DoEvents()

        lblProgreso.Text = "Seleccione archivo Importación."
        Dim openFileDialog1 As New OpenFileDialog()
        Dim fname As String
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Import data from Excel file"

        ' Cancelling the dialog leaves the labels and pgbProgreso at their starting state, and
        ' nothing is imported.
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            fname = openFileDialog1.FileName


            lblProgreso.Text = "Tipo de propiedad..."
            pgbProgreso.Value = 1
            Application.DoEvents()
            ' Each catalog block updates the label and pgbProgreso before checking its checkbox,
            ' so the progress display advances even for catalogs that are not selected.
            If ctp.Checked Then
                ' The one-column catalogs (tipo de propiedad, región, estación) use catsimple,
                ' which only inserts missing names.
                catsimple("tblTipoPropiedad", "NombreTP", "TipoPropiedad", fname)
            End If

            lblProgreso.Text = "Region..."
            pgbProgreso.Value = 2
            Application.DoEvents()
            If cre.Checked Then
                catsimple("tblRegion", "NombreRegion", "Region", fname)
            End If

            lblProgreso.Text = "Estación..."
            pgbProgreso.Value = 3
            Application.DoEvents()
            If ces.Checked Then
                catsimple("tblEstacion", "NombreEstacion", "Estacion", fname)
            End If

            lblProgreso.Text = "Descripcion..."
            pgbProgreso.Value = 4
            Application.DoEvents()
            ' The catalogs from here on have an id column and a name column and use catsimplerest,
            ' which inserts or updates by id. Note that the sheet names for marca and área are
            ' plural.
            If cde.Checked Then
                catsimplerest("tblDescripcion", "idDescripcion", "NombreDescripcion", "Descripcion", fname)
            End If

            lblProgreso.Text = "Modelos..."
            ' Modelos reuses progress value 4, the same value as Descripcion.
            pgbProgreso.Value = 4
            Application.DoEvents()
            If cmo.Checked Then
                catsimplerest("tblModelo", "idModelo", "NombreModelo", "Modelo", fname)
            End If

            lblProgreso.Text = "Marca..."
            pgbProgreso.Value = 5
            Application.DoEvents()
            If cma.Checked Then
                catsimplerest("tblMarca", "idMarca", "NombreMarca", "Marcas", fname)
            End If

            lblProgreso.Text = "Area..."
            pgbProgreso.Value = 6
            Application.DoEvents()
            If car.Checked Then
                catsimplerest("tblArea", "idArea", "NombreArea", "Areas", fname)
            End If

            ' The Empresa step only updates the label and progress value. It has no checkbox test
            ' or import call.
            lblProgreso.Text = "Empresa..."
            pgbProgreso.Value = 7
            Application.DoEvents()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = 20
        pgbProgreso.Value = 0
        lblProgreso.Text = "Iniciando Restauración."
        Application.DoEvents()

        lblProgreso.Text = "Seleccione archivo Importación."
        Dim openFileDialog1 As New OpenFileDialog()
        Dim fname As String
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Restaurar información de movimientos"
        ' The success message appears whenever restes returns without throwing. It does not depend
        ' on what restes did with the rows.
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            fname = openFileDialog1.FileName
            restes("MOVIMIENTOS", fname)
            MessageBox.Show("Movimientos Generados con éxito")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = 20
        pgbProgreso.Value = 0
        lblProgreso.Text = "Iniciando Restauración."
        Application.DoEvents()

        lblProgreso.Text = "Seleccione archivo Importación."
        Dim openFileDialog1 As New OpenFileDialog()
        Dim fname As String
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Restaurar información de movimientos"
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            fname = openFileDialog1.FileName
            ' Passes "ES" and the chosen file to restMOVS. As with Button2, the success message
            ' follows any return without an exception.
            restMOVS("ES", fname)
            MessageBox.Show("Movimientos Generados con éxito")
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Only Maximum is set here, so Value keeps whatever an earlier operation left, until it is
        ' set to 24 after reubica.
        pgbProgreso.Maximum = 24
        Dim openFileDialog1 As New OpenFileDialog()
        Dim fname As String
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Import data from Excel file"

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim sqle As String

            fname = openFileDialog1.FileName
            ' tipoerror is cleared before validation, so the log entry written below only carries
            ' text set by this run's validaconteo or validacatalogos.
            tipoerror = ""
            ' Validation is ordered: validacatalogos runs only when validaconteo passes, and
            ' reubica runs only when both pass.
            If Not validaconteo(fname) Then
                Try
                    ' pfFechaSQL's result is concatenated into the INSERT without quotes, so it
                    ' must already be a complete SQL date expression.
                    Dim fecha As String = pfFechaSQL(Date.Now)
                    ' The user name comes from the application's registry settings, falling back
                    ' to "NOUSER" when none is stored.
                    Dim usua As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                    ' The log type becomes "Restaurar Bienes " plus tipoerror and a closing
                    ' parenthesis. Any failure to log is swallowed, so a failed validation ends
                    ' silently for the user.
                    sqle = pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & usua.Replace("'", "''") & "'," & fecha & ",'Restaurar Bienes " & If(tipoerror, "").Replace("'", "''") & ")')", Nothing)
                Catch ex As Exception

                End Try

            ElseIf Not validacatalogos(fname) Then
                Try
                    Dim fecha As String = pfFechaSQL(Date.Now)
                    Dim usua As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                    sqle = pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & usua.Replace("'", "''") & "'," & fecha & ",'Restaurar Bienes " & If(tipoerror, "").Replace("'", "''") & ")')", Nothing)
                Catch ex As Exception

                End Try
            Else
                ' reubica runs only after both validations pass. Its success is logged as
                ' 'Reubicar', and a logging failure does not block the completion messages.
                reubica(fname)
                pgbProgreso.Value = 24

                Try
                    Dim fecha As String = pfFechaSQL(Date.Now)
                    Dim usua As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                    sqle = pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & usua.Replace("'", "''") & "'," & fecha & ",'Reubicar')", Nothing)
                Catch ex As Exception

                End Try
                lblProgreso.Text = "Finalizado con éxito"
                MessageBox.Show("Terminado con éxito")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the reference catalogs from one workbook through the catsimpleref family of helpers.
    ''' pgbProgreso goes from 0 to 18 as each stage finishes.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim openFileDialog1 As New OpenFileDialog()
        Dim fname As String
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Import data from Excel file"

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            fname = openFileDialog1.FileName
            pgbProgreso.Value = 0
            ' Value is reset before Maximum is lowered to 18, so a Value left above 18 by an
            ' earlier run cannot conflict with the new Maximum.
            pgbProgreso.Maximum = 18

            catsimpleref("tblLineas", "nombre_linea", "LINEA", fname, "ALTA")
            pgbProgreso.Value = 1

            catsimpleref("tblMarcas_ref", "nombre_marca_ref", "MARCA", fname, "ALTA")
            pgbProgreso.Value = 2

            catsimpleref("tblPasillos", "nombre_pasillo", "PASILLO", fname, "ALTA")
            pgbProgreso.Value = 3

            catsimpleref("tblOrigenes", "nombre_origen", "ORIGEN", fname, "ALTA")
            pgbProgreso.Value = 4

            catsimpleref("tblDescripcion_Ref", "NombreDescripcion", "DESCRIPCION", fname, "ALTA")
            pgbProgreso.Value = 5

            catsimpleref("tblEmpresas_entrega", "nombre_empresa_entrega", "EMPRESA", fname, "EMPRESA")
            pgbProgreso.Value = 6

            catsimpleref("tblCondiciones", "nombre_condicion", "CONDICION", fname, "ALTA")
            pgbProgreso.Value = 7

            ' Progress value 7 is set again here, so this stage does not move the bar.
            catsimpleref2("tblCondiciones", "nombre_condicion", "CONDICION", fname, "CONDICION", "NUEVO", "nuevo")
            pgbProgreso.Value = 7

            catsimpleref("tblPasillos", "nombre_pasillo", "PASILLO", fname, "UBICACION")
            ' Each catsimplerefdos call names a parent table (tblPasillos or tblMarcas_ref) that
            ' an earlier catsimpleref call in this handler already processed, using the same final
            ' sheet argument.
            catsimplerefdos("tblPosiciones", "nombre", "POSICION", fname, "idpasillos", "nombre_pasillo", "tblPasillos", "PASILLO", "idpasillo", "UBICACION")

            catsimplerefdos("tblModelos_ref", "nombre_modelo_ref", "MODELO", fname, "idMarcas_ref", "nombre_marca_ref", "tblMarcas_ref", "MARCA", "idMarca_ref", "ALTA")
            pgbProgreso.Value = 8

            catsimplerefdos("tblPosiciones", "nombre", "POSICION", fname, "idpasillos", "nombre_pasillo", "tblPasillos", "PASILLO", "idpasillo", "ALTA")
            pgbProgreso.Value = 9

            ' ORIGENES is processed by catsimpleref first and then by catsimpleref4, which also
            ' receives the MANTENIMIENTO, CORREO and RESPONSABLE column names.
            catsimpleref("tblorigenes", "nombre_origen", "ORIGENES", fname, "ORIGENES")
            catsimpleref4("tblorigenes", "nombre_origen", "ORIGENES", fname, "ORIGENES", "MANTENIMIENTO", "MANTENIMIENTO", "CORREO", "CORREO", "RESPONSABLE", "RESPONSABLE")
            pgbProgreso.Value = 10

            catsimplerel("tblrelacion", "nombre_condicion", "CONDICION", fname, "RELACION")
            pgbProgreso.Value = 11

            catsimpleref("tblLineas", "nombre_linea", "LINEA", fname, "RELACION")
            pgbProgreso.Value = 12

            catsimpleref("tblMarcas_ref", "nombre_marca_ref", "MARCA", fname, "RELACION")
            pgbProgreso.Value = 13

            catsimpleref("tblDescripcion_Ref", "NombreDescripcion", "DESCRIPCION", fname, "RELACION")
            pgbProgreso.Value = 14

            catsimplerefdos("tblModelos_ref", "nombre_modelo_ref", "MODELO", fname, "idMarcas_ref", "nombre_marca_ref", "tblMarcas_ref", "MARCA", "idMarca_ref", "RELACION")
            pgbProgreso.Value = 15

            ' The PASILLO and POSICION load for UBICACION runs a second time here, with the same
            ' arguments as the earlier pair, and this time progress is recorded for it.
            catsimpleref("tblPasillos", "nombre_pasillo", "PASILLO", fname, "UBICACION")
            pgbProgreso.Value = 16

            catsimplerefdos("tblPosiciones", "nombre", "POSICION", fname, "idpasillos", "nombre_pasillo", "tblPasillos", "PASILLO", "idpasillo", "UBICACION")
            pgbProgreso.Value = 17

            catsimplerefbmc("tblbmc", "BMC", fname, "BMC")
            pgbProgreso.Value = 18

            ' The completion message appears once every helper has returned, regardless of how
            ' many rows each one accepted.
            MessageBox.Show("Exportación finalizada con éxito")
        End If
    End Sub
End Class
