' Loads catalog rows from Excel worksheets into SQL tables and runs several restore and relocation
' routines chosen by buttons. catsimple and catsimplerest read one worksheet through the ACE OLE
' DB provider into a DataSet. For each row they build a T-SQL batch that inserts the key when it
' is absent (catsimplerest otherwise updates the second column), send it to pfExecQuery, and sort
' the returned text into new, repeated or error counts shown in DataGridView1. Each button handler
' first asks for a workbook with OpenFileDialog, then calls its routines in a fixed order. Between
' steps it advances pgbProgreso and calls Application.DoEvents so the labels and bars repaint
' during the long synchronous work.
Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upserts a two-column catalog: column 0 of the sheet is the key (columnaID) and column 1 the
    ''' value (columna), both trimmed and upper-cased. Repeated keys update the stored value instead
    ''' of being skipped.
    ''' </summary>
    Private Sub catsimplerest(tabla As String, columnaID As String, columna As String, hoja As String, fname As String)
        Dim MySQLConn As OleDb.OleDbConnection
        Dim dsAccess As DataSet
        Dim nNuevos As Integer = 0
        Dim nRepetidos As Integer = 0
        Dim nErrores As Integer = 0
        Try
            ' The workbook path is placed inside single quotes in the connection string, and the
            ' sheet is read as an Excel 8.0 source. A failure here or in Fill shows the provider
            ' message and leaves the sub before dsAccess is touched.
            MySQLConn = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim myDataAdapter As OleDb.OleDbDataAdapter
            ' The worksheet name gets "$" appended and bracketed, so a hoja of "Modelo" queries
            ' [Modelo$].
            myDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & hoja & "$]", MySQLConn)
            ' The mapping renames the filled table to "Test", but it is still the only table, so
            ' Tables(0) below reaches it.
            myDataAdapter.TableMappings.Add("Table", "Test")
            dsAccess = New DataSet
            myDataAdapter.Fill(dsAccess)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString())
            Exit Sub
        End Try
        Dim nCont As Integer = 0
        ' The bar runs from 1 to rows minus one, with at least 1 as the maximum. With 5 rows the
        ' maximum is 4, and each PerformStep adds 1 until Value stops at 4. With 0 or 1 rows both
        ' ends are 1.
        pgb.Maximum = Math.Max(dsAccess.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        Dim iPaso As Integer = 1
        pgb.Step = 1
        ' nCont counts data rows from 1, so the number shown beside an error is the row's position
        ' among the sheet's data rows, not its Excel row number.
        For Each row As DataRow In dsAccess.Tables(0).Rows
            nCont = nCont + 1
            ' A blank key ends the whole import at that row. Later rows and the three summary rows
            ' at the end of the sub are not produced.
            If row(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit Sub
            End If
            If iPaso < 10 Then
                iPaso = iPaso + 1
            Else
                iPaso = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()
            Dim strbSQL As String = ""
            ' Single quotes in cell text are doubled so the value stays one SQL literal; O'NEIL
            ' becomes 'O''NEIL'. The table and column names come from the caller and are inserted
            ' as given.
            strbSQL = strbSQL & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columnaID & " = '" & Replace(row(0).ToString.Trim.ToUpper, "'", "''") & "')) "
            strbSQL = strbSQL & " BEGIN"
            strbSQL = strbSQL & " INSERT INTO " & tabla & "(" & columnaID & "," & columna & ") "
            strbSQL = strbSQL & " VALUES('" & Replace(row(0).ToString.Trim.ToUpper, "'", "''") & "','" & Replace(row(1).ToString.Trim.ToUpper, "'", "''") & "') "
            strbSQL = strbSQL & " END"
            strbSQL = strbSQL & " ELSE"
            strbSQL = strbSQL & " BEGIN"
            strbSQL = strbSQL & " UPDATE " & tabla & " SET " & columna & " = '" & Replace(row(1).ToString.Trim.ToUpper, "'", "''") & "' WHERE " & columnaID & "= '" & Replace(row(0).ToString.Trim.ToUpper, "'", "''") & "'"
            strbSQL = strbSQL & " END"
            ' The result is treated as text. Any minus sign counts as repeated, which is checked
            ' before the "0" test. So "-1" is repeated, "0" is an error, and "1" is new.
            Dim s As String = CStr(pfExecQuery(strbSQL, Nothing))
            If s.Contains("-") Then
                nRepetidos = nRepetidos + 1
            Else
                If s.Contains("0") Then
                    nErrores = nErrores + 1
                    Try
                        ' Error rows use the same four grid columns as the summary rows: table,
                        ' offending key, status text and row count.
                        Dim row2(3) As String
                        row2(0) = tabla
                        row2(1) = row(0).ToString.Trim.ToUpper
                        row2(2) = "ERROR"
                        row2(3) = nCont.ToString
                        DataGridView1.Rows.Add(row2)
                    Catch ex As Exception
                    End Try
                Else
                    nNuevos = nNuevos + 1
                End If
            End If
        Next
        ' Three summary rows follow, one each for repeated, new and error counts. Each is added in
        ' its own Try, so a failure to add one row does not stop the others.
        Try
            Dim row(3) As String
            row(0) = tabla
            row(1) = ""
            row(2) = "REPETIDOS"
            row(3) = nRepetidos.ToString
            DataGridView1.Rows.Add(row)
        Catch ex As Exception
        End Try
        Try
            Dim row(3) As String
            row(0) = tabla
            row(1) = ""
            row(2) = "NUEVOS"
            row(3) = nNuevos.ToString
            DataGridView1.Rows.Add(row)
        Catch ex As Exception
        End Try
        Try
            Dim row(3) As String
            row(0) = tabla
            row(1) = ""
            row(2) = "ERRORES"
            row(3) = nErrores.ToString
            DataGridView1.Rows.Add(row)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads a one-column catalog. The key from column 0 is inserted only when missing, and
    ''' existing keys are left untouched, with no UPDATE branch.
    ''' </summary>
    Private Sub catsimple(tabla As String, columna As String, hoja As String, fname As String)
        Dim MySQLConn As OleDb.OleDbConnection
        Dim dsAccess As DataSet
        Dim nNuevos As Integer = 0
        Dim nRepetidos As Integer = 0
        Dim nErrores As Integer = 0
        Try
            ' The connection setup is the same as in catsimplerest, and on failure it shows the
            ' same message and exits early.
            MySQLConn = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; " & "Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim myDataAdapter As OleDb.OleDbDataAdapter
            myDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & hoja & "$]", MySQLConn)
            myDataAdapter.TableMappings.Add("Table", "Test")
            dsAccess = New DataSet
            myDataAdapter.Fill(dsAccess)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString())
            Exit Sub
        End Try
        Dim nCont As Integer = 0
        ' The bar bounds are the same: with 10 rows it runs from 1 to 9.
        pgb.Maximum = Math.Max(dsAccess.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        Dim iPaso As Integer = 1
        pgb.Step = 1
        For Each row As DataRow In dsAccess.Tables(0).Rows
            nCont = nCont + 1
            ' A blank first cell stops the import here, and no summary rows are written.
            If row(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit Sub
            End If
            If iPaso < 10 Then
                iPaso = iPaso + 1
            Else
                iPaso = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()
            Dim strbSQL As String = ""
            ' The same column is both the existence test and the inserted value, so a key already
            ' present yields no statement output beyond the IF.
            strbSQL = strbSQL & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & Replace(row(0).ToString.Trim.ToUpper, "'", "''") & "')) "
            strbSQL = strbSQL & "  BEGIN"
            strbSQL = strbSQL & " INSERT INTO " & tabla & "(" & columna & ") "
            strbSQL = strbSQL & " VALUES('" & Replace(row(0).ToString.Trim.ToUpper, "'", "''") & "') "
            strbSQL = strbSQL & "END"
            ' The outcome classification matches catsimplerest: text with "-" counts as repeated,
            ' otherwise text containing "0" counts as an error, and anything else counts as new.
            Dim s As String = CStr(pfExecQuery(strbSQL, Nothing))
            If s.Contains("-") Then
                nRepetidos = nRepetidos + 1
            Else
                If s.Contains("0") Then
                    nErrores = nErrores + 1
                    Try
                        Dim row2(3) As String
                        row2(0) = tabla
                        row2(1) = row(0).ToString.Trim.ToUpper
                        row2(2) = "ERROR"
                        row2(3) = nCont.ToString
                        DataGridView1.Rows.Add(row2)
                    Catch ex As Exception
                    End Try
                Else
                    nNuevos = nNuevos + 1
                End If
            End If
        Next
        Try
            Dim row(3) As String
            row(0) = tabla
            row(1) = ""
            row(2) = "REPETIDOS"
            row(3) = nRepetidos.ToString
            DataGridView1.Rows.Add(row)
        Catch ex As Exception
        End Try
        Try
            Dim row(3) As String
            row(0) = tabla
            row(1) = ""
            row(2) = "NUEVOS"
            row(3) = nNuevos.ToString
            DataGridView1.Rows.Add(row)
        Catch ex As Exception
        End Try
        Try
            Dim row(3) As String
            row(0) = tabla
            row(1) = ""
            row(2) = "ERRORES"
            row(3) = nErrores.ToString
            DataGridView1.Rows.Add(row)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdLimpiarDB_Click(sender As Object, e As EventArgs) Handles cmdLimpiarDB.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Mirrors the master checkbox onto all eighteen catalog checkboxes, in both directions, so
    ''' clearing it also clears every one of them.
    ''' </summary>
    Private Sub ctodo_CheckedChanged(sender As Object, e As EventArgs) Handles ctodo.CheckedChanged
        If ctodo.Checked = True Then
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
    ''' Imports the checked simple catalogs from one workbook in a fixed order. Single-column
    ''' catalogs (type, region, station) go first, then the key-and-value catalogs. Each unchecked
    ''' catalog still moves the label and bar, so progress looks the same whatever is selected.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = 20
        pgbProgreso.Value = 0
        lblProgreso.Text = "Iniciando Importación."
        Application.DoEvents()
        lblProgreso.Text = "Seleccione archivo Importación."
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Import data from Excel file"
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = openFileDialog1.FileName
            lblProgreso.Text = "Tipo de propiedad..."
            pgbProgreso.Value = 1
            Application.DoEvents()
            If ctp.Checked = True Then
                ' The arguments are the target table, its name column and the worksheet name. The
                ' worksheet is "TipoPropiedad", so the sheet read is [TipoPropiedad$].
                catsimple("tblTipoPropiedad", "NombreTP", "TipoPropiedad", strFileName)
            End If
            lblProgreso.Text = "Region..."
            pgbProgreso.Value = 2
            Application.DoEvents()
            If cre.Checked = True Then
                catsimple("tblRegion", "NombreRegion", "Region", strFileName)
            End If
            lblProgreso.Text = "Estación..."
            pgbProgreso.Value = 3
            Application.DoEvents()
            If ces.Checked = True Then
                catsimple("tblEstacion", "NombreEstacion", "Estacion", strFileName)
            End If
            lblProgreso.Text = "Descripcion..."
            pgbProgreso.Value = 4
            Application.DoEvents()
            If cde.Checked = True Then
                ' For catsimplerest the sheet's first column must hold the id and its second the
                ' name. Here that means idDescripcion followed by NombreDescripcion.
                catsimplerest("tblDescripcion", "idDescripcion", "NombreDescripcion", "Descripcion", strFileName)
            End If
            lblProgreso.Text = "Modelos..."
            ' This step reuses bar value 4 from the previous step, so the bar does not move
            ' between Descripcion and Modelos.
            pgbProgreso.Value = 4
            Application.DoEvents()
            If cmo.Checked = True Then
                catsimplerest("tblModelo", "idModelo", "NombreModelo", "Modelo", strFileName)
            End If
            lblProgreso.Text = "Marca..."
            pgbProgreso.Value = 5
            Application.DoEvents()
            If cma.Checked = True Then
                ' The worksheet names do not always match the table name; tblMarca is read from
                ' the "Marcas" sheet and tblArea from "Areas".
                catsimplerest("tblMarca", "idMarca", "NombreMarca", "Marcas", strFileName)
            End If
            lblProgreso.Text = "Area..."
            pgbProgreso.Value = 6
            Application.DoEvents()
            If car.Checked = True Then
                catsimplerest("tblArea", "idArea", "NombreArea", "Areas", strFileName)
            End If
            lblProgreso.Text = "Empresa..."
            pgbProgreso.Value = 7
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Restores movements from a chosen workbook through restes, passing the sheet or section name
    ''' "MOVIMIENTOS". The confirmation box is shown once restes returns, and no result from it is
    ''' examined.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = 20
        pgbProgreso.Value = 0
        lblProgreso.Text = "Iniciando Restauración."
        Application.DoEvents()
        lblProgreso.Text = "Seleccione archivo Importación."
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Restaurar información de movimientos"
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = openFileDialog1.FileName
            restes("MOVIMIENTOS", strFileName)
            MessageBox.Show("Movimientos Generados con éxito")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as Button2_Click, but it calls restMOVS with "ES". Nothing is done if the dialog
    ''' is cancelled.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = 20
        pgbProgreso.Value = 0
        lblProgreso.Text = "Iniciando Restauración."
        Application.DoEvents()
        lblProgreso.Text = "Seleccione archivo Importación."
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Restaurar información de movimientos"
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = openFileDialog1.FileName
            restMOVS("ES", strFileName)
            MessageBox.Show("Movimientos Generados con éxito")
        End If
    End Sub
    ''' <summary>
    ''' Runs a three-stage chain on the chosen workbook: validaconteo, then validacatalogos, then
    ''' reubica. A stage runs only when the previous one returned True. Every outcome writes one
    ''' tblLog row, and only the full success path sets the bar to its maximum of 24 and shows the
    ''' completion messages.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        pgbProgreso.Maximum = 24
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Import data from Excel file"
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = openFileDialog1.FileName
            ' tipoerror is shared with the validators and cleared first, so the log text describes
            ' only this run's failure.
            tipoerror = ""
            If Not validaconteo(strFileName) Then
                Try
                    ' fecha is concatenated without quotes, so the text returned by pfFechaSQL
                    ' goes into the VALUES list exactly as produced. The user name comes from the
                    ' registry setting Usu, or "NOUSER" when it is absent.
                    Dim fecha As String = pfFechaSQL(Date.Now)
                    Dim usuario As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                    ' The log entry is wrapped in an empty Catch, so a failed log insert never
                    ' interrupts the result shown to the user.
                    pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & Replace(usuario, "'", "''") & "'," & fecha & ",'Restaurar Bienes " & Replace(tipoerror, "'", "''") & ")')", Nothing)
                Catch ex As Exception
                End Try

            Else
                ' The catalog check runs only after the count check has passed. On failure it logs
                ' with whatever text the validator left in tipoerror.
                If Not validacatalogos(strFileName) Then
                    Try
                        Dim fecha As String = pfFechaSQL(Date.Now)
                        Dim usuario As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                        pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & Replace(usuario, "'", "''") & "'," & fecha & ",'Restaurar Bienes " & Replace(tipoerror, "'", "''") & ")')", Nothing)
                    Catch ex As Exception
                    End Try

                Else
                    ' Relocation runs only after both validators returned True. Its log entry uses
                    ' the fixed type 'Reubicar' instead of tipoerror.
                    reubica(strFileName)
                    pgbProgreso.Value = 24
                    Try
                        Dim fecha As String = pfFechaSQL(Date.Now)
                        Dim usuario As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
                        pfExecQuery("INSERT INTO tblLog(usuario,fecha,tipo) values ('" & Replace(usuario, "'", "''") & "'," & fecha & ",'Reubicar')", Nothing)
                    Catch ex As Exception
                    End Try
                    lblProgreso.Text = "Finalizado con éxito"
                    MessageBox.Show("Terminado con éxito")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the reference catalogs from named worksheets in a fixed sequence, and the bar reaches
    ''' its maximum of 18 at the end. The fifth argument is the worksheet, so the same table can be
    ''' fed from several sheets. For example, tblPasillos is read from ALTA and from UBICACION.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.Title = "Import data from Excel file"
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = openFileDialog1.FileName
            pgbProgreso.Value = 0
            pgbProgreso.Maximum = 18
            ' The first block reads every basic catalog from the ALTA sheet. The exception is
            ' delivery companies, which come from their own EMPRESA sheet.
            catsimpleref("tblLineas", "nombre_linea", "LINEA", strFileName, "ALTA")
            pgbProgreso.Value = 1
            catsimpleref("tblMarcas_ref", "nombre_marca_ref", "MARCA", strFileName, "ALTA")
            pgbProgreso.Value = 2
            catsimpleref("tblPasillos", "nombre_pasillo", "PASILLO", strFileName, "ALTA")
            pgbProgreso.Value = 3
            catsimpleref("tblOrigenes", "nombre_origen", "ORIGEN", strFileName, "ALTA")
            pgbProgreso.Value = 4
            catsimpleref("tblDescripcion", "NombreDescripcion", "DESCRIPCION", strFileName, "ALTA")
            pgbProgreso.Value = 5
            catsimpleref("tblEmpresas_entrega", "nombre_empresa_entrega", "EMPRESA", strFileName, "EMPRESA")
            pgbProgreso.Value = 6
            catsimpleref("tblCondiciones", "nombre_condicion", "CONDICION", strFileName, "ALTA")
            pgbProgreso.Value = 7
            ' catsimpleref2 gets two extra pairs of names, "NUEVO"/"nuevo", beyond the
            ' catsimpleref arguments. The bar value repeats 7 here.
            catsimpleref2("tblCondiciones", "nombre_condicion", "CONDICION", strFileName, "CONDICION", "NUEVO", "nuevo")
            pgbProgreso.Value = 7

            catsimpleref("tblPasillos", "nombre_pasillo", "PASILLO", strFileName, "UBICACION")
            ' Each catsimplerefdos call comes after a catsimpleref call that filled the table it
            ' receives as its seventh argument: tblPasillos before positions and tblMarcas_ref
            ' before models. Keep that order when adding steps.
            catsimplerefdos("tblPosiciones", "nombre", "POSICION", strFileName, "idpasillos", "nombre_pasillo", "tblPasillos", "PASILLO", "idpasillo", "UBICACION")
            catsimplerefdos("tblModelos_ref", "nombre_modelo_ref", "MODELO", strFileName, "idMarcas_ref", "nombre_marca_ref", "tblMarcas_ref", "MARCA", "idMarca_ref", "ALTA")
            pgbProgreso.Value = 8

            catsimplerefdos("tblPosiciones", "nombre", "POSICION", strFileName, "idpasillos", "nombre_pasillo", "tblPasillos", "PASILLO", "idpasillo", "ALTA")
            pgbProgreso.Value = 9

            catsimpleref("tblorigenes", "nombre_origen", "ORIGENES", strFileName, "ORIGENES")
            ' After the plain load of tblorigenes from ORIGENES, catsimpleref4 receives three
            ' pairs naming MANTENIMIENTO, CORREO and RESPONSABLE for the same sheet.
            catsimpleref4("tblorigenes", "nombre_origen", "ORIGENES", strFileName, "ORIGENES", "MANTENIMIENTO", "MANTENIMIENTO", "CORREO", "CORREO", "RESPONSABLE", "RESPONSABLE")
            pgbProgreso.Value = 10
            catsimplerel("tblrelacion", "nombre_condicion", "CONDICION", strFileName, "RELACION")
            pgbProgreso.Value = 11

            ' The RELACION sheet is read again for lines, brands, descriptions and models, after
            ' the rows taken from ALTA. The same catalogs can therefore receive entries from both
            ' sheets.
            catsimpleref("tblLineas", "nombre_linea", "LINEA", strFileName, "RELACION")
            pgbProgreso.Value = 12
            catsimpleref("tblMarcas_ref", "nombre_marca_ref", "MARCA", strFileName, "RELACION")
            pgbProgreso.Value = 13
            catsimpleref("tblDescripcion", "NombreDescripcion", "DESCRIPCION", strFileName, "RELACION")
            pgbProgreso.Value = 14
            catsimplerefdos("tblModelos_ref", "nombre_modelo_ref", "MODELO", strFileName, "idMarcas_ref", "nombre_marca_ref", "tblMarcas_ref", "MARCA", "idMarca_ref", "RELACION")
            pgbProgreso.Value = 15
            ' Aisles and positions are read from UBICACION a second time, repeating the calls made
            ' before the ALTA positions step.
            catsimpleref("tblPasillos", "nombre_pasillo", "PASILLO", strFileName, "UBICACION")
            pgbProgreso.Value = 16
            catsimplerefdos("tblPosiciones", "nombre", "POSICION", strFileName, "idpasillos", "nombre_pasillo", "tblPasillos", "PASILLO", "idpasillo", "UBICACION")
            pgbProgreso.Value = 17
            ' The last step loads tblbmc from the BMC sheet. The closing message follows without
            ' any of the routines reporting a result back here.
            catsimplerefbmc("tblbmc", "BMC", strFileName, "BMC")
            pgbProgreso.Value = 18
            MessageBox.Show("Exportación finalizada con éxito")
        End If
    End Sub

End Class
