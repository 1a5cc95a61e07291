' Imports worksheets from an Excel workbook into database catalog tables, with one routine per
' table shape. Each routine opens the named sheet through the ACE OLE DB provider into a DataSet
' and walks its rows while stepping the pgb progress bar. It builds SQL text with sqlTexto for
' quoted strings and sqlNumero to choose between a bare number, quoted text and NULL, and runs it
' through pfExecQuery; getdato serves the count and id lookups. Each result text is sorted the
' same way: containing "-" counts as repeated, otherwise containing "0" counts as an error and
' adds a grid row, and anything else counts as new. Three summary rows with those totals are
' appended to DataGridView1 only when the loop runs to its end instead of stopping at a blank key
' cell.
Imports prjCtrlActivos.mdlFunciones

Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Synchronizes a parts catalog from sheet hoj, whose columns are CLAVE, LINEA, DESCRIPCION,
    ''' MARCA, MODELO and LLEVA_SERIE, into tabla. Text values are trimmed and upper-cased, while
    ''' LLEVA_SERIE is only trimmed. A row with a CLAVE is skipped when an identical record exists.
    ''' Otherwise it updates the record holding that CLAVE, or else gives its key to the record
    ''' matching the four descriptive fields, or else is inserted. A row without a CLAVE updates the
    ''' four-field match or is inserted. hoja names the sheet column shown in error rows.
    ''' </summary>
    Private Sub catsimplerel(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String)
        Dim query As String
        Dim cnx As System.Data.OleDb.OleDbConnection
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim errores As Integer = 0
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim cont_tot As Integer = 0
        Dim xcont_tot As Integer = 0
        Try
            ' Any failure to open the workbook or read the sheet is shown in a message and ends
            ' the routine before any database statement runs.
            cnx = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;")
            ' The $ suffix addresses a worksheet by name in the ACE/Jet Excel SQL dialect, and the
            ' brackets allow spaces in that name.
            da = New System.Data.OleDb.OleDbDataAdapter("select * from [" + hoj + "$]", cnx)
            ' The mapping renames the filled table to Test, but the loop reads it by index as
            ' Tables(0).
            da.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            da.Fill(ds)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString())
            Exit Sub
        End Try
        cont_tot = 0
        ' The bar runs from 1 to the row count minus one, never below 1, and each row steps it
        ' once. A ProgressBar clamps PerformStep at Maximum, so with 5 rows the bar reaches 4
        ' after the third row and stays full.
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        ' DoEvents lets the form repaint the bar and process pending messages between rows of this
        ' long loop.
        Application.DoEvents()
        xcont_tot = 1
        pgb.Step = 1
        For Each dr As DataRow In ds.Tables(0).Rows

            cont_tot = cont_tot + 1
            ' A blank LINEA is taken as the end of the data. Exit Sub leaves the whole routine, so
            ' later rows are not read and the three summary rows are not added.
            If dr("LINEA").ToString().Trim().ToUpper().Length <= 0 Then
                Exit Sub

            End If
            If xcont_tot < 10 Then
                xcont_tot = xcont_tot + 1
            Else
                xcont_tot = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()
            ' opse stays True unless the exact-duplicate check below clears it, and it decides
            ' whether the built statement is sent at all.
            Dim opse As Boolean = True
            Try
                ' Rows with a CLAVE go through up to three lookups in order, each count read from
                ' getdato's dato column. The first lookup that finds a record decides the action.
                If dr("CLAVE").ToString().Trim().ToUpper().Length > 0 Then

                    ' A row that matches on all five fields and on LLEVA_SERIE (a blank one
                    ' matching a stored NULL) runs no statement. It is forced into the REPETIDOS
                    ' total through the "-" marker set below.
                    If Val(getdato("SELECT count(linea) as dato FROM " + tabla + " WHERE linea='" + sqlTexto(dr("LINEA").ToString().Trim().ToUpper()) + "' and descripcion='" + sqlTexto(dr("DESCRIPCION").ToString().Trim().ToUpper()) + "' and marca='" + sqlTexto(dr("MARCA").ToString().Trim().ToUpper()) + "' and modelo='" + sqlTexto(dr("MODELO").ToString().Trim().ToUpper()) + "'  and clave='" + sqlTexto(dr("CLAVE").ToString().Trim().ToUpper()) + "' and (llevaserie=" + sqlNumero(dr("LLEVA_SERIE").ToString().Trim()) + " or llevaserie is null and " + sqlNumero(dr("LLEVA_SERIE").ToString().Trim()) + " is null)", "dato")) > 0 Then
                        opse = False
                    Else
                        ' CLAVE is checked before the four descriptive fields. A row whose CLAVE
                        ' already exists therefore rewrites that record's other fields, even when
                        ' those fields also match a different record.
                        If Val(getdato("SELECT count(linea) as dato FROM " + tabla + " WHERE clave='" + sqlTexto(dr("CLAVE").ToString().Trim().ToUpper()) + "'", "dato")) > 0 Then
                            ' query starts as Nothing, and VB string concatenation treats Nothing
                            ' as an empty string, so the first += yields just this statement.
                            query += " UPDATE " + tabla + " SET linea='" + sqlTexto(dr("LINEA").ToString().Trim().ToUpper()) + "',descripcion='" + sqlTexto(dr("DESCRIPCION").ToString().Trim().ToUpper()) + "',marca='" + sqlTexto(dr("MARCA").ToString().Trim().ToUpper()) + "',modelo='" + sqlTexto(dr("MODELO").ToString().Trim().ToUpper()) + "',llevaserie=" + sqlNumero(dr("LLEVA_SERIE").ToString().Trim())
                            query += " WHERE clave  ='" + sqlTexto(dr("CLAVE").ToString().Trim().ToUpper()) + "'"
                        Else
                            ' Reached only when the CLAVE is not stored yet. A record matching
                            ' LINEA, DESCRIPCION, MARCA and MODELO then receives this CLAVE and
                            ' LLEVA_SERIE, and no second record is inserted.
                            If Val(getdato("SELECT count(linea) as dato FROM " + tabla + " WHERE linea='" + sqlTexto(dr("LINEA").ToString().Trim().ToUpper()) + "' and descripcion='" + sqlTexto(dr("DESCRIPCION").ToString().Trim().ToUpper()) + "' and marca='" + sqlTexto(dr("MARCA").ToString().Trim().ToUpper()) + "' and modelo='" + sqlTexto(dr("MODELO").ToString().Trim().ToUpper()) + "'", "dato")) > 0 Then
                                query += " UPDATE " + tabla + " SET clave='" + sqlTexto(dr("CLAVE").ToString().Trim().ToUpper()) + "',llevaserie=" + sqlNumero(dr("LLEVA_SERIE").ToString().Trim())
                                query += " WHERE linea='" + sqlTexto(dr("LINEA").ToString().Trim().ToUpper()) + "' and descripcion='" + sqlTexto(dr("DESCRIPCION").ToString().Trim().ToUpper()) + "' and marca='" + sqlTexto(dr("MARCA").ToString().Trim().ToUpper()) + "' and modelo='" + sqlTexto(dr("MODELO").ToString().Trim().ToUpper()) + "'"
                            Else
                                ' Neither the key nor the four fields exist, so a new record is
                                ' added. LLEVA_SERIE goes through sqlNumero, so 1 is written bare,
                                ' SI as 'SI' and a blank as NULL.
                                query += " INSERT INTO " + tabla + "(clave,linea,descripcion,marca,modelo,llevaserie) values ('" + sqlTexto(dr("CLAVE").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("LINEA").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("DESCRIPCION").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("MARCA").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("MODELO").ToString().Trim().ToUpper()) + "'," + sqlNumero(dr("LLEVA_SERIE").ToString().Trim()) + ")"
                            End If
                        End If
                    End If
                Else

                    ' With a blank CLAVE no full-match test is made. A four-field match is
                    ' updated, setting clave to an empty string and llevaserie to the row's value,
                    ' and it is counted by the result text instead of as repeated.
                    If Val(getdato("SELECT count(linea) as dato FROM " + tabla + " WHERE linea='" + sqlTexto(dr("LINEA").ToString().Trim().ToUpper()) + "' and descripcion='" + sqlTexto(dr("DESCRIPCION").ToString().Trim().ToUpper()) + "' and marca='" + sqlTexto(dr("MARCA").ToString().Trim().ToUpper()) + "' and modelo='" + sqlTexto(dr("MODELO").ToString().Trim().ToUpper()) + "'", "dato")) > 0 Then
                        query += " UPDATE " + tabla + " SET clave='" + sqlTexto(dr("CLAVE").ToString().Trim().ToUpper()) + "',llevaserie=" + sqlNumero(dr("LLEVA_SERIE").ToString().Trim())
                        query += " WHERE linea='" + sqlTexto(dr("LINEA").ToString().Trim().ToUpper()) + "' and descripcion='" + sqlTexto(dr("DESCRIPCION").ToString().Trim().ToUpper()) + "' and marca='" + sqlTexto(dr("MARCA").ToString().Trim().ToUpper()) + "' and modelo='" + sqlTexto(dr("MODELO").ToString().Trim().ToUpper()) + "'"
                    Else
                        query += " INSERT INTO " + tabla + "(clave,linea,descripcion,marca,modelo,llevaserie) values ('" + sqlTexto(dr("CLAVE").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("LINEA").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("DESCRIPCION").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("MARCA").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("MODELO").ToString().Trim().ToUpper()) + "'," + sqlNumero(dr("LLEVA_SERIE").ToString().Trim()) + ")"
                    End If
                End If
                If opse Then
                    ' The text returned by pfExecQuery replaces the SQL in query, and the checks
                    ' below inspect that result.
                    query = CStr(pfExecQuery(query, Nothing))
                Else
                    query = "-"
                End If

                ' The "-" test comes first, so a result containing both "-" and "0" counts as
                ' repeated. After that, a 0 anywhere in the text counts as an error, and
                ' everything else, updates included, counts as new.
                If query.Contains("-") Then
                    repetidos = repetidos + 1
                Else
                    If query.Contains("0") Then
                        errores = errores + 1
                        Try
                            ' An error row records the table, this row's value in sheet column
                            ' hoja and the 1-based row position held in cont_tot. A failure while
                            ' adding the grid row is ignored.
                            Dim row As String() = New String() {tabla, dr(hoja).ToString().Trim().ToUpper(), "ERROR", cont_tot.ToString()}
                            DataGridView1.Rows.Add(row)
                        Catch ex As Exception

                        End Try
                    Else
                        nuevos = nuevos + 1
                    End If
                End If
                ' Clearing query keeps the next row's += from appending its statement to this
                ' row's result text.
                query = ""
            Catch ex As Exception
                ' An exception in a lookup or statement for one row is shown, and the loop moves
                ' on to the next row. That row adds to no total.
                MessageBox.Show(ex.Message.ToString())
            End Try
        Next
        ' The three totals are appended as separate grid rows with an empty value column, labelled
        ' REPETIDOS, NUEVOS and ERRORES.
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Imports a two-column relation: each row's hoja value goes into columna of tabla together
    ''' with an id looked up from the row's hoja2 value. The id is read from column idref of
    ''' tablaref where columna_ref equals that value. The pair is inserted only when tabla has no
    ''' record with both the same text and the same id. fname and nombre_hoja give the workbook and
    ''' the sheet. A lookup or statement that throws inside the loop is not caught here and leaves
    ''' the routine.
    ''' </summary>
    Private Sub catsimplerefdos(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal idref As String, ByVal columna_ref As String, ByVal tablaref As String, ByVal hoja2 As String, ByVal idreftabla As String, ByVal nombre_hoja As String)
        Dim query As String
        Dim cnx As System.Data.OleDb.OleDbConnection
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim errores As Integer = 0
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim cont_tot As Integer = 0
        Dim xcont_tot As Integer = 0
        Try
            cnx = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;")
            da = New System.Data.OleDb.OleDbDataAdapter("select * from [" + nombre_hoja + "$]", cnx)
            da.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            da.Fill(ds)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString())
            Exit Sub
        End Try
        cont_tot = 0
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        xcont_tot = 1
        pgb.Step = 1
        For Each dr As DataRow In ds.Tables(0).Rows

            cont_tot = cont_tot + 1
            ' A blank key cell in column hoja ends the routine, so the summary rows are skipped.
            If dr(hoja).ToString().Trim().ToUpper().Length <= 0 Then
                Exit Sub

            End If
            If xcont_tot < 10 Then
                xcont_tot = xcont_tot + 1
            Else
                xcont_tot = 1
            End If
            pgb.PerformStep()
            Dim idreflocal As String

            ' The lookup runs once per row, before the insert is built. Its text result passes
            ' through sqlNumero, so a numeric id is written bare and an empty result becomes NULL.
            idreflocal = getdato("select " + idref + " from " + tablaref + " where " + columna_ref + "= '" + sqlTexto(dr(hoja2).ToString().Trim().ToUpper()) + "'", idref)
            Application.DoEvents()
            query = ""
            ' The existence test and the INSERT are sent as one T-SQL batch, so the database
            ' decides whether the pair is new. An existing pair makes the IF skip the INSERT.
            query += "IF (NOT EXISTS(SELECT * FROM " + tabla + " WHERE " + columna + " = '" + sqlTexto(dr(hoja).ToString().Trim().ToUpper()) + "' and " + idreftabla + " = " + sqlNumero(idreflocal) + ")) "
            query += "  BEGIN"
            query += " INSERT INTO " + tabla + "(" + columna + "," + idreftabla + ") "
            query += " VALUES('" + sqlTexto(dr(hoja).ToString().Trim().ToUpper()) + "'," + sqlNumero(idreflocal) + ") "
            query += "END"
            query = CStr(pfExecQuery(query, Nothing))
            If query.Contains("-") Then
                repetidos = repetidos + 1
            Else
                If query.Contains("0") Then
                    errores = errores + 1
                    Try
                        Dim row As String() = New String() {tabla, dr(hoja).ToString().Trim().ToUpper(), "ERROR", cont_tot.ToString()}
                        DataGridView1.Rows.Add(row)
                    Catch ex As Exception

                    End Try
                Else
                    nuevos = nuevos + 1
                End If
            End If
            query = ""
        Next
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Imports component and subcomponent rows from sheet hoj with fixed columns CLAVECOM,
    ''' COMPONENTE, CLAVESUB, SUBCOMPONENTE, CLAVE1 and CLAVE2. A row is inserted into tabla only
    ''' when no record matches on all six trimmed, upper-cased values. A blank CLAVECOM ends the
    ''' routine without the summary rows. hoja names the sheet column whose value labels error rows.
    ''' </summary>
    Private Sub catsimplerefbmc(ByVal tabla As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String)
        Dim query As String
        Dim cnx As System.Data.OleDb.OleDbConnection
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim errores As Integer = 0
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim cont_tot As Integer = 0
        Dim xcont_tot As Integer = 0
        Try
            cnx = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;")
            da = New System.Data.OleDb.OleDbDataAdapter("select * from [" + hoj + "$]", cnx)
            da.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            da.Fill(ds)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString())
            Exit Sub
        End Try
        cont_tot = 0
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        xcont_tot = 1
        pgb.Step = 1
        For Each dr As DataRow In ds.Tables(0).Rows

            cont_tot = cont_tot + 1
            If dr("CLAVECOM").ToString().Trim().ToUpper().Length <= 0 Then
                Exit Sub

            End If
            If xcont_tot < 10 Then
                xcont_tot = xcont_tot + 1
            Else
                xcont_tot = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()
            query = ""
            ' The vbTab before "and SUBCOMPONENTE" only separates tokens and acts like a space in
            ' the SQL text. A difference in any one of the six values, such as the same CLAVECOM
            ' with another CLAVE2, makes the row a new insert.
            query += "IF (NOT EXISTS(SELECT * FROM " + tabla + " WHERE CLAVECOM= '" + sqlTexto(dr("CLAVECOM").ToString().Trim().ToUpper()) + "' and COMPONENTE= '" + sqlTexto(dr("COMPONENTE").ToString().Trim().ToUpper()) + "' and CLAVESUB= '" + sqlTexto(dr("CLAVESUB").ToString().Trim().ToUpper()) + "'" + vbTab + "and SUBCOMPONENTE= '" + sqlTexto(dr("SUBCOMPONENTE").ToString().Trim().ToUpper()) + "' and CLAVE1= '" + sqlTexto(dr("CLAVE1").ToString().Trim().ToUpper()) + "' and CLAVE2 = '" + sqlTexto(dr("CLAVE2").ToString().Trim().ToUpper()) + "')) "
            query += " BEGIN"
            query += " INSERT INTO " + tabla + "(CLAVECOM,COMPONENTE,CLAVESUB,SUBCOMPONENTE,CLAVE1,CLAVE2) "
            query += " VALUES('" + sqlTexto(dr("CLAVECOM").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("COMPONENTE").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("CLAVESUB").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("SUBCOMPONENTE").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("CLAVE1").ToString().Trim().ToUpper()) + "','" + sqlTexto(dr("CLAVE2").ToString().Trim().ToUpper()) + "') "
            query += "END"
            query = CStr(pfExecQuery(query, Nothing))
            If query.Contains("-") Then
                repetidos = repetidos + 1
            Else
                If query.Contains("0") Then
                    errores = errores + 1
                    Try
                        Dim row As String() = New String() {tabla, dr(hoja).ToString().Trim().ToUpper(), "ERROR", cont_tot.ToString()}
                        DataGridView1.Rows.Add(row)
                    Catch ex As Exception

                    End Try
                Else
                    nuevos = nuevos + 1
                End If
            End If
            query = ""
        Next
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads a single-column catalog. Each trimmed, upper-cased value in sheet column hoja of sheet
    ''' hoj is inserted into columna of tabla unless that exact text is already stored. For example,
    ''' "tornillo" and "TORNILLO " both become TORNILLO, so the second finds the first.
    ''' </summary>
    Private Sub catsimpleref(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String)
        Dim query As String
        Dim cnx As System.Data.OleDb.OleDbConnection
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim errores As Integer = 0
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim cont_tot As Integer = 0
        Dim xcont_tot As Integer = 0
        Try
            cnx = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;")
            da = New System.Data.OleDb.OleDbDataAdapter("select * from [" + hoj + "$]", cnx)
            da.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            da.Fill(ds)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString())
            Exit Sub
        End Try
        cont_tot = 0
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        xcont_tot = 1
        pgb.Step = 1
        For Each dr As DataRow In ds.Tables(0).Rows

            cont_tot = cont_tot + 1
            If dr(hoja).ToString().Trim().ToUpper().Length <= 0 Then
                Exit Sub

            End If
            If xcont_tot < 10 Then
                xcont_tot = xcont_tot + 1
            Else
                xcont_tot = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()
            query = ""
            ' The duplicate check runs in the same batch as the INSERT and sees rows added earlier
            ' in this loop. A value repeated within one sheet is therefore inserted once, and
            ' later copies find it.
            query += "IF (NOT EXISTS(SELECT * FROM " + tabla + " WHERE " + columna + " = '" + sqlTexto(dr(hoja).ToString().Trim().ToUpper()) + "')) "
            query += "  BEGIN"
            query += " INSERT INTO " + tabla + "(" + columna + ") "
            query += " VALUES('" + sqlTexto(dr(hoja).ToString().Trim().ToUpper()) + "') "
            query += "END"
            query = CStr(pfExecQuery(query, Nothing))
            If query.Contains("-") Then
                repetidos = repetidos + 1
            Else
                If query.Contains("0") Then
                    errores = errores + 1
                    Try
                        Dim row As String() = New String() {tabla, dr(hoja).ToString().Trim().ToUpper(), "ERROR", cont_tot.ToString()}
                        DataGridView1.Rows.Add(row)
                    Catch ex As Exception

                    End Try
                Else
                    nuevos = nuevos + 1
                End If
            End If
            query = ""
        Next
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Inserts or updates a keyed catalog row with three extra fields. The key comes from sheet
    ''' column hoja and is stored in columna. Sheet columns columna2, columna3 and columna4 map to
    ''' table columns columna_tabla, columna_tabla3 and columna_tabla4; the first is written through
    ''' sqlNumero and the other two as quoted text. A new key inserts all four values, and an
    ''' existing key updates the other three.
    ''' </summary>
    Private Sub catsimpleref4(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String, ByVal columna2 As String, ByVal columna_tabla As String, ByVal columna3 As String, ByVal columna_tabla3 As String, ByVal columna4 As String, ByVal columna_tabla4 As String)
        Dim query As String
        Dim cnx As System.Data.OleDb.OleDbConnection
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim errores As Integer = 0
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim cont_tot As Integer = 0
        Dim xcont_tot As Integer = 0
        Try
            cnx = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;")
            da = New System.Data.OleDb.OleDbDataAdapter("select * from [" + hoj + "$]", cnx)
            da.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            da.Fill(ds)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString())
            Exit Sub
        End Try
        cont_tot = 0
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        xcont_tot = 1
        pgb.Step = 1
        For Each dr As DataRow In ds.Tables(0).Rows

            cont_tot = cont_tot + 1
            If dr(hoja).ToString().Trim().ToUpper().Length <= 0 Then
                Exit Sub

            End If
            If xcont_tot < 10 Then
                xcont_tot = xcont_tot + 1
            Else
                xcont_tot = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()
            query = ""
            ' One IF/ELSE batch chooses INSERT or UPDATE on the database side, so the extra fields
            ' take the sheet's latest values. A key listed twice in the sheet ends with the later
            ' row's values.
            query += "IF (NOT EXISTS(SELECT * FROM " + tabla + " WHERE " + columna + " = '" + sqlTexto(dr(hoja).ToString().Trim().ToUpper()) + "')) "
            query += "  BEGIN"
            query += " INSERT INTO " + tabla + "(" + columna + "," + columna_tabla + "," + columna_tabla3 + "," + columna_tabla4 + ") "
            ' columna2 goes through sqlNumero, so 12 is written bare, a blank as NULL and text
            ' such as N/A as 'N/A'. The ToUpper before it changes only letters.
            query += " VALUES('" + sqlTexto(dr(hoja).ToString().Trim().ToUpper()) + "'," + sqlNumero(dr(columna2).ToString().Trim().ToUpper()) + ",'" + sqlTexto(dr(columna3).ToString().Trim().ToUpper()) + "','" + sqlTexto(dr(columna4).ToString().Trim().ToUpper()) + "') "
            query += " END"
            query += "  ELSE"
            query += "  BEGIN"
            query += " UPDATE " + tabla + " set " + columna_tabla + " = " + sqlNumero(dr(columna2).ToString().Trim().ToUpper()) + "," + columna_tabla3 + " = '" + sqlTexto(dr(columna3).ToString().Trim().ToUpper()) + "'," + columna_tabla4 + " = '" + sqlTexto(dr(columna4).ToString().Trim().ToUpper()) + "' where " + columna + " = '" + sqlTexto(dr(hoja).ToString().Trim().ToUpper()) + "'"
            query += " END"
            query = CStr(pfExecQuery(query, Nothing))
            If query.Contains("-") Then
                repetidos = repetidos + 1
            Else
                If query.Contains("0") Then
                    errores = errores + 1
                    Try
                        Dim row As String() = New String() {tabla, dr(hoja).ToString().Trim().ToUpper(), "ERROR", cont_tot.ToString()}
                        DataGridView1.Rows.Add(row)
                    Catch ex As Exception

                    End Try
                Else
                    nuevos = nuevos + 1
                End If
            End If
            query = ""
        Next
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString()}
            DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, turning TUBO 1/2'
    ''' into TUBO 1/2''. Each string value placed in the statements of this class passes through
    ''' here, including those inside the WHERE tests.
    ''' </summary>
    Private Shared Function sqlTexto(ByVal valor As String) As String
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns the text unquoted when it parses as an invariant-culture decimal with an optional
    ''' leading sign and a "." point. Otherwise it returns a quoted text literal. "-3.25" gives
    ''' -3.25, while "1,5" and "SI" give '1,5' and 'SI'. An empty string gives NULL.
    ''' </summary>
    Private Shared Function sqlNumero(ByVal valor As String) As String
        Dim d As Decimal
        If valor.Length = 0 Then Return "NULL"
        ' These styles allow no thousands separator, no surrounding whitespace and no exponent, so
        ' 1,000 and 1E3 are returned as quoted text.
        If Decimal.TryParse(valor, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, d) Then
            ' The original text is returned, not the parsed value, so 007 and +2.50 reach the SQL
            ' exactly as written.
            Return valor
        End If
        Return "'" + sqlTexto(valor) + "'"
    End Function

End Class
