' Imports catalogue worksheets from an Excel workbook into database tables through the OLE DB ACE
' provider. Each import routine loads one sheet into a DataSet and walks its rows while advancing
' the progress bar pgb. For each row it builds a T-SQL batch from the cell text, runs it with
' pfExecQuery, and classifies the returned string as repeated, error or new. Failed rows and three
' totals per table are added to DataGridView1. Cell values are trimmed and upper-cased, then
' passed through SqlTexto or SqlNumero before being spliced into SQL, so those two helpers decide
' how text, numbers and blanks appear in every statement.
Imports System.Data.OleDb
Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports sheet hoj into tabla using the fixed columns LINEA, CLAVE, DESCRIPCION, MARCA,
    ''' MODELO and LLEVA_SERIE. For each row it chooses between skip, update and insert by first
    ''' running count queries through getdato and reading the result with Val. Column hoja only
    ''' supplies the value shown in an error row.
    ''' </summary>
    Private Sub catsimplerel(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String)
        Dim query As String
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim errores As Integer = 0
        Dim x As Integer
        Dim pasos As Integer

        Dim dtSet As System.Data.DataSet
        Try
            ' Fill opens and closes the connection itself. The sheet name gets a trailing $ inside
            ' brackets, which is how the Excel provider names a worksheet. The whole sheet is
            ' loaded before any database work starts.
            Dim cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dataAdapter As New System.Data.OleDb.OleDbDataAdapter("select * from [" & hoj & "$]", cn)
            ' The mapping renames the loaded table to Test, but the code below reads it through
            ' Tables(0).
            dataAdapter.TableMappings.Add("Table", "Test")
            dtSet = New System.Data.DataSet
            dataAdapter.Fill(dtSet)
        Catch ex As Exception
            ' On any failure to read the workbook, the method leaves before touching pgb or the
            ' grid, so dtSet is used only after a successful Fill.
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try

        pasos = 0
        ' Maximum is the row count minus one, floored at 1, and the bar starts at 1. For example,
        ' 5 rows give a range of 1..4, and the fourth and fifth steps leave the bar at 4 because
        ' PerformStep stops at Maximum.
        pgb.Maximum = Math.Max(dtSet.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        ' DoEvents lets the form repaint pgb and handle input while this loop holds its thread.
        Application.DoEvents()
        x = 1
        pgb.Step = 1
        Dim ban As Boolean
        For Each reg As DataRow In dtSet.Tables(0).Rows
            ' pasos is the 1-based position of the row among the loaded data rows, and it is
            ' reported with error rows.
            pasos = pasos + 1
            ' The first row whose LINEA is blank ends the whole method through the Exit Sub below.
            ' Later rows are not read and the three summary rows are not added.
            If reg("LINEA").ToString.Trim.ToUpper.Length > 0 Then
                If x < 10 Then
                    x = x + 1
                Else
                    x = 1
                End If

                pgb.PerformStep()
                Application.DoEvents()
                ban = True
                ' An exception in one row is shown in a message box, and the loop continues with
                ' the next row.
                Try
                    If reg("CLAVE").ToString.Trim.ToUpper.Length > 0 Then
                        ' Order matters: an exact match on all six fields is checked first (a blank
                        ' LLEVA_SERIE matching a stored NULL), so an unchanged row counts as repeated
                        ' and sends no SQL. Otherwise a matching
                        ' CLAVE updates the other fields, a match on the four descriptive fields
                        ' updates CLAVE, and anything else is inserted.
                        If Val(getdato("SELECT count(linea) as dato FROM " & tabla & " WHERE linea='" & SqlTexto(reg("LINEA").ToString.Trim.ToUpper) & "' and descripcion='" & SqlTexto(reg("DESCRIPCION").ToString.Trim.ToUpper) & "' and marca='" & SqlTexto(reg("MARCA").ToString.Trim.ToUpper) & "' and modelo='" & SqlTexto(reg("MODELO").ToString.Trim.ToUpper) & "'  and clave='" & SqlTexto(reg("CLAVE").ToString.Trim.ToUpper) & "' and (llevaserie=" & SqlNumero(reg("LLEVA_SERIE").ToString.Trim) & " or llevaserie is null and " & SqlNumero(reg("LLEVA_SERIE").ToString.Trim) & " is null)", "dato")) > 0 Then
                            ban = False
                        ElseIf Val(getdato("SELECT count(linea) as dato FROM " & tabla & " WHERE clave='" & SqlTexto(reg("CLAVE").ToString.Trim.ToUpper) & "'", "dato")) > 0 Then
                            ' query starts as Nothing, and concatenating onto Nothing yields the
                            ' appended text alone. The reset to an empty string after a completed
                            ' row keeps one row's statement from being sent again with the next.
                            query = query & " UPDATE " & tabla & " SET linea='" & SqlTexto(reg("LINEA").ToString.Trim.ToUpper) & "',descripcion='" & SqlTexto(reg("DESCRIPCION").ToString.Trim.ToUpper) & "',marca='" & SqlTexto(reg("MARCA").ToString.Trim.ToUpper) & "',modelo='" & SqlTexto(reg("MODELO").ToString.Trim.ToUpper) & "',llevaserie=" & SqlNumero(reg("LLEVA_SERIE").ToString.Trim)
                            query = query & " WHERE clave  ='" & SqlTexto(reg("CLAVE").ToString.Trim.ToUpper) & "'"
                        ElseIf Val(getdato("SELECT count(linea) as dato FROM " & tabla & " WHERE linea='" & SqlTexto(reg("LINEA").ToString.Trim.ToUpper) & "' and descripcion='" & SqlTexto(reg("DESCRIPCION").ToString.Trim.ToUpper) & "' and marca='" & SqlTexto(reg("MARCA").ToString.Trim.ToUpper) & "' and modelo='" & SqlTexto(reg("MODELO").ToString.Trim.ToUpper) & "'", "dato")) > 0 Then
                            ' Here the descriptive fields match a stored row but CLAVE does not,
                            ' so that row's key is overwritten with the sheet's CLAVE.
                            query = query & " UPDATE " & tabla & " SET clave='" & SqlTexto(reg("CLAVE").ToString.Trim.ToUpper) & "',llevaserie=" & SqlNumero(reg("LLEVA_SERIE").ToString.Trim)
                            query = query & " WHERE linea='" & SqlTexto(reg("LINEA").ToString.Trim.ToUpper) & "' and descripcion='" & SqlTexto(reg("DESCRIPCION").ToString.Trim.ToUpper) & "' and marca='" & SqlTexto(reg("MARCA").ToString.Trim.ToUpper) & "' and modelo='" & SqlTexto(reg("MODELO").ToString.Trim.ToUpper) & "'"
                        Else
                            query = query & " INSERT INTO " & tabla & "(clave,linea,descripcion,marca,modelo,llevaserie) values ('" & SqlTexto(reg("CLAVE").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("LINEA").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("DESCRIPCION").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("MARCA").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("MODELO").ToString.Trim.ToUpper) & "'," & SqlNumero(reg("LLEVA_SERIE").ToString.Trim) & ")"
                        End If
                    Else
                        ' With CLAVE blank, a descriptive match stores an empty clave in the
                        ' matched rows; otherwise a new row is inserted with clave ''.
                        If Val(getdato("SELECT count(linea) as dato FROM " & tabla & " WHERE linea='" & SqlTexto(reg("LINEA").ToString.Trim.ToUpper) & "' and descripcion='" & SqlTexto(reg("DESCRIPCION").ToString.Trim.ToUpper) & "' and marca='" & SqlTexto(reg("MARCA").ToString.Trim.ToUpper) & "' and modelo='" & SqlTexto(reg("MODELO").ToString.Trim.ToUpper) & "'", "dato")) > 0 Then
                            query = query & " UPDATE " & tabla & " SET clave='" & SqlTexto(reg("CLAVE").ToString.Trim.ToUpper) & "',llevaserie=" & SqlNumero(reg("LLEVA_SERIE").ToString.Trim)
                            query = query & " WHERE linea='" & SqlTexto(reg("LINEA").ToString.Trim.ToUpper) & "' and descripcion='" & SqlTexto(reg("DESCRIPCION").ToString.Trim.ToUpper) & "' and marca='" & SqlTexto(reg("MARCA").ToString.Trim.ToUpper) & "' and modelo='" & SqlTexto(reg("MODELO").ToString.Trim.ToUpper) & "'"
                        Else
                            query = query & " INSERT INTO " & tabla & "(clave,linea,descripcion,marca,modelo,llevaserie) values ('" & SqlTexto(reg("CLAVE").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("LINEA").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("DESCRIPCION").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("MARCA").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("MODELO").ToString.Trim.ToUpper) & "'," & SqlNumero(reg("LLEVA_SERIE").ToString.Trim) & ")"
                        End If
                    End If

                    ' ban is False only in the unchanged-row case. The '-' marker then sends that
                    ' row to the repeated count without calling pfExecQuery.
                    If ban = True Then
                        query = pfExecQuery(query, Nothing)
                    Else
                        query = "-"
                    End If
                    ' The result of pfExecQuery is read as text. A result containing a hyphen
                    ' counts as repeated; otherwise one containing 0 counts as an error, and
                    ' anything else counts as new. The hyphen test comes first, so a result
                    ' holding both characters counts as repeated.
                    If query.Contains("-") Then
                        repetidos = repetidos + 1
                    Else
                        If query.Contains("0") Then
                            errores = errores + 1
                            Try
                                ' The error row lists the table, the row's value in column hoja,
                                ' the word ERROR and pasos. If hoja is not a sheet column,
                                ' reg(hoja) throws and the empty Catch drops only that grid row.
                                Dim row As String() = New String() {tabla, reg(hoja).ToString.Trim.ToUpper, "ERROR", pasos.ToString}
                                Me.DataGridView1.Rows.Add(row)
                            Catch ex As Exception

                            End Try

                        Else
                            nuevos = nuevos + 1
                        End If
                    End If
                    query = ""
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
            Else
                Exit Sub
            End If

        Next
        Try
            ' Each call ends with three totals rows labelled REPETIDOS, NUEVOS and ERRORES, in the
            ' same four-column layout as error rows but with a blank value column. Each Add has
            ' its own Try, so a failure in one does not block the others.
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Imports values of column hoja from sheet nombre_hoja into tabla.columna, each paired with a
    ''' foreign id. For every row, the value in column hoja2 is looked up in tablaref.columna_ref,
    ''' and that row's idref column is stored in tabla.idreftabla. fname is the workbook path.
    ''' </summary>
    Private Sub catsimplerefdos(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal idref As String, ByVal columna_ref As String, ByVal tablaref As String, ByVal hoja2 As String, ByVal idreftabla As String, ByVal nombre_hoja As String)
        Dim query As String
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim errores As Integer = 0
        Dim x As Integer
        Dim pasos As Integer
        Dim dtSet As System.Data.DataSet
        Try
            Dim cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dataAdapter As New System.Data.OleDb.OleDbDataAdapter("select * from [" & nombre_hoja & "$]", cn)
            dataAdapter.TableMappings.Add("Table", "Test")
            dtSet = New System.Data.DataSet
            dataAdapter.Fill(dtSet)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try

        pasos = 0
        pgb.Maximum = Math.Max(dtSet.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        x = 1
        pgb.Step = 1
        Dim idreflocal As String
        For Each reg As DataRow In dtSet.Tables(0).Rows
            pasos = pasos + 1
            ' As in the other importers, the first blank cell in column hoja stops the method and
            ' skips the summary rows.
            If reg(hoja).ToString.Trim.ToUpper.Length > 0 Then
                If x < 10 Then
                    x = x + 1
                Else
                    x = 1
                End If
                pgb.PerformStep()
                ' The id from getdato goes through SqlNumero. A numeric id is spliced bare, an
                ' empty result becomes NULL, and any other text is quoted.
                idreflocal = SqlNumero(getdato("select " & idref & " from " & tablaref & " where " & columna_ref & "= '" & SqlTexto(reg(hoja2).ToString.Trim.ToUpper) & "'", idref))
                Application.DoEvents()
                query = ""

                ' The batch inserts only when no stored row has both the same value and the same
                ' id, so one value may appear once per referenced id. The existence test runs on
                ' the server inside the same batch, so no separate count query is needed.
                query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & SqlTexto(reg(hoja).ToString.Trim.ToUpper) & "' and " & idreftabla & " = " & idreflocal & ")) "
                query = query & "  BEGIN"
                query = query & " INSERT INTO " & tabla & "(" & columna & "," & idreftabla & ") "
                query = query & " VALUES('" & SqlTexto(reg(hoja).ToString.Trim.ToUpper) & "'," & idreflocal & ") "
                query = query & "END"

                query = pfExecQuery(query, Nothing)
                If query.Contains("-") Then
                    repetidos = repetidos + 1
                Else
                    If query.Contains("0") Then
                        errores = errores + 1
                        Try
                            Dim row As String() = New String() {tabla, reg(hoja).ToString.Trim.ToUpper, "ERROR", pasos.ToString}
                            Me.DataGridView1.Rows.Add(row)
                        Catch ex As Exception

                        End Try

                    Else
                        nuevos = nuevos + 1
                    End If
                End If
            Else
                Exit Sub
            End If

        Next
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Imports the fixed columns CLAVECOM, COMPONENTE, CLAVESUB, SUBCOMPONENTE, CLAVE1 and CLAVE2
    ''' from sheet hoj into tabla. A row is inserted only when no stored row matches all six, and
    ''' nothing is updated. A blank CLAVECOM ends the import, and hoja names the column shown in
    ''' error rows.
    ''' </summary>
    Private Sub catsimplerefbmc(ByVal tabla As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String)
        Dim query As String
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim errores As Integer = 0
        Dim x As Integer
        Dim pasos As Integer
        Dim dtSet As System.Data.DataSet
        Try
            Dim cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dataAdapter As New System.Data.OleDb.OleDbDataAdapter("select * from [" & hoj & "$]", cn)
            dataAdapter.TableMappings.Add("Table", "Test")
            dtSet = New System.Data.DataSet
            dataAdapter.Fill(dtSet)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try

        pasos = 0
        pgb.Maximum = Math.Max(dtSet.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        x = 1
        pgb.Step = 1
        For Each reg As DataRow In dtSet.Tables(0).Rows
            pasos = pasos + 1
            If reg("CLAVECOM").ToString.Trim.ToUpper.Length > 0 Then
                If x < 10 Then
                    x = x + 1
                Else
                    x = 1
                End If

                pgb.PerformStep()
                Application.DoEvents()

                query = ""
                ' The vbTab before "and SUBCOMPONENTE" is only whitespace inside the SQL text.
                ' Every compared column is written as a quoted string, so a blank cell is compared
                ' and stored as '' rather than NULL.
                query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE CLAVECOM= '" & SqlTexto(reg("CLAVECOM").ToString.Trim.ToUpper) & "' and " &
                               "COMPONENTE= '" & SqlTexto(reg("COMPONENTE").ToString.Trim.ToUpper) &
                               "' and CLAVESUB= '" & SqlTexto(reg("CLAVESUB").ToString.Trim.ToUpper) &
                               "'" & vbTab & "and SUBCOMPONENTE= '" & SqlTexto(reg("SUBCOMPONENTE").ToString.Trim.ToUpper) &
                               "' and CLAVE1= '" & SqlTexto(reg("CLAVE1").ToString.Trim.ToUpper) &
                               "' and CLAVE2 = '" & SqlTexto(reg("CLAVE2").ToString.Trim.ToUpper) & "')) "
                query = query & " BEGIN"
                query = query & " INSERT INTO " & tabla & "(CLAVECOM,COMPONENTE,CLAVESUB,SUBCOMPONENTE,CLAVE1,CLAVE2) "
                query = query & " VALUES('" & SqlTexto(reg("CLAVECOM").ToString.Trim.ToUpper) & "','" & SqlTexto(reg("COMPONENTE").ToString.Trim.ToUpper) &
                                "','" & SqlTexto(reg("CLAVESUB").ToString.Trim.ToUpper) &
                                "','" & SqlTexto(reg("SUBCOMPONENTE").ToString.Trim.ToUpper) &
                                "','" & SqlTexto(reg("CLAVE1").ToString.Trim.ToUpper) &
                                "','" & SqlTexto(reg("CLAVE2").ToString.Trim.ToUpper) & "') "
                query = query & "END"

                query = pfExecQuery(query, Nothing)
                If query.Contains("-") Then
                    repetidos = repetidos + 1
                Else
                    If query.Contains("0") Then
                        errores = errores + 1
                        Try
                            Dim row As String() = New String() {tabla, reg(hoja).ToString.Trim.ToUpper, "ERROR", pasos.ToString}
                            Me.DataGridView1.Rows.Add(row)
                        Catch ex As Exception

                        End Try

                    Else
                        nuevos = nuevos + 1
                    End If
                End If
            Else
                Exit Sub
            End If

        Next
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads a single-column catalogue: each non-blank value of sheet column hoja is inserted into
    ''' tabla.columna unless the same trimmed, upper-cased text is already there. For example, cells
    ''' " bomba " and "BOMBA" both become BOMBA, so the NOT EXISTS check skips the second.
    ''' </summary>
    Private Sub catsimpleref(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String)
        Dim query As String
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim errores As Integer = 0
        Dim x As Integer
        Dim pasos As Integer
        Dim dtSet As System.Data.DataSet
        Try
            Dim cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dataAdapter As New System.Data.OleDb.OleDbDataAdapter("select * from [" & hoj & "$]", cn)
            dataAdapter.TableMappings.Add("Table", "Test")
            dtSet = New System.Data.DataSet
            dataAdapter.Fill(dtSet)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try

        pasos = 0
        pgb.Maximum = Math.Max(dtSet.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        x = 1
        pgb.Step = 1
        For Each reg As DataRow In dtSet.Tables(0).Rows
            pasos = pasos + 1
            ' A blank cell in column hoja ends the method here too, before the totals rows are
            ' written.
            If reg(hoja).ToString.Trim.ToUpper.Length > 0 Then
                If x < 10 Then
                    x = x + 1
                Else
                    x = 1
                End If

                pgb.PerformStep()
                Application.DoEvents()
                query = ""
                query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & SqlTexto(reg(hoja).ToString.Trim.ToUpper) & "')) "
                query = query & "  BEGIN"
                query = query & " INSERT INTO " & tabla & "(" & columna & ") "
                query = query & " VALUES('" & SqlTexto(reg(hoja).ToString.Trim.ToUpper) & "') "
                query = query & "END"
                query = pfExecQuery(query, Nothing)
                If query.Contains("-") Then
                    repetidos = repetidos + 1
                Else
                    If query.Contains("0") Then
                        errores = errores + 1
                        Try
                            Dim row As String() = New String() {tabla, reg(hoja).ToString.Trim.ToUpper, "ERROR", pasos.ToString}
                            Me.DataGridView1.Rows.Add(row)
                        Catch ex As Exception

                        End Try

                    Else
                        nuevos = nuevos + 1
                    End If
                End If
            Else
                Exit Sub
            End If

        Next
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Upserts by key. Column hoja of sheet hoj is the key stored in tabla.columna. columna2 maps
    ''' to columna_tabla as a number through SqlNumero, and columna3 and columna4 map to
    ''' columna_tabla3 and columna_tabla4 as text.
    ''' </summary>
    Private Sub catsimpleref4(
        ByVal tabla As String,
        ByVal columna As String,
        ByVal hoja As String,
        ByVal fname As String,
        ByVal hoj As String,
        ByVal columna2 As String,
        ByVal columna_tabla As String,
        ByVal columna3 As String,
        ByVal columna_tabla3 As String,
        ByVal columna4 As String,
        ByVal columna_tabla4 As String
    )
        Dim query As String
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim errores As Integer = 0
        Dim x As Integer
        Dim pasos As Integer
        Dim dtSet As System.Data.DataSet
        Try
            Dim cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dataAdapter As New System.Data.OleDb.OleDbDataAdapter("select * from [" & hoj & "$]", cn)
            dataAdapter.TableMappings.Add("Table", "Test")
            dtSet = New System.Data.DataSet
            dataAdapter.Fill(dtSet)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try

        pasos = 0
        pgb.Maximum = Math.Max(dtSet.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        x = 1
        pgb.Step = 1
        For Each reg As DataRow In dtSet.Tables(0).Rows
            pasos = pasos + 1
            If reg(hoja).ToString.Trim.ToUpper.Length > 0 Then
                If x < 10 Then
                    x = x + 1
                Else
                    x = 1
                End If

                pgb.PerformStep()
                Application.DoEvents()
                query = ""
                ' A missing key inserts all four values. An existing key takes the ELSE branch and
                ' has its three other columns overwritten, so importing a sheet again refreshes
                ' them from the sheet.
                query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & SqlTexto(reg(hoja).ToString.Trim.ToUpper) & "')) "
                query = query & "  BEGIN"
                query = query & " INSERT INTO " & tabla & "(" & columna & "," & columna_tabla & "," & columna_tabla3 & "," & columna_tabla4 & ") "
                ' columna2 goes through SqlNumero without quotes around the call, so a blank cell
                ' stores NULL and a non-numeric cell is sent as quoted text.
                query = query & " VALUES('" & SqlTexto(reg(hoja).ToString.Trim.ToUpper) & "'," & SqlNumero(reg(columna2).ToString.Trim.ToUpper) & ",'" & SqlTexto(reg(columna3).ToString.Trim.ToUpper) & "','" & SqlTexto(reg(columna4).ToString.Trim.ToUpper) & "') "
                query = query & " END"

                query = query & "  ELSE"
                query = query & "  BEGIN"

                query = query & " UPDATE " & tabla & " set " & columna_tabla & " = " & SqlNumero(reg(columna2).ToString.Trim.ToUpper) & _
                 "," & columna_tabla3 & " = '" & SqlTexto(reg(columna3).ToString.Trim.ToUpper) & "'," & columna_tabla4 & " = '" & SqlTexto(reg(columna4).ToString.Trim.ToUpper) & _
                 "' where " & columna & " = '" & SqlTexto(reg(hoja).ToString.Trim.ToUpper) & "'"
                query = query & " END"

                query = pfExecQuery(query, Nothing)
                If query.Contains("-") Then
                    repetidos = repetidos + 1
                Else
                    If query.Contains("0") Then
                        errores = errores + 1
                        Try
                            Dim row As String() = New String() {tabla, reg(hoja).ToString.Trim.ToUpper, "ERROR", pasos.ToString}
                            Me.DataGridView1.Rows.Add(row)
                        Catch ex As Exception

                        End Try
                    Else
                        nuevos = nuevos + 1
                    End If
                End If
            Else
                Exit Sub
            End If

        Next
        Try
            Dim row As String() = New String() {tabla, "", "REPETIDOS", repetidos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

        Try
            Dim row As String() = New String() {tabla, "", "NUEVOS", nuevos.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try
        Try
            Dim row As String() = New String() {tabla, "", "ERRORES", errores.ToString}
            Me.DataGridView1.Rows.Add(row)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a T-SQL string literal; for example,
    ''' 1/2' becomes 1/2''. It adds no surrounding quotes, which callers write themselves.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns a cell value into a SQL literal for numeric columns, choosing between NULL, a bare
    ''' number and a quoted string.
    ''' </summary>
    Private Function SqlNumero(ByVal valor As String) As String
        Dim numero As Decimal
        ' An empty value is returned as NULL, without quotes.
        If String.IsNullOrEmpty(valor) Then
            Return "NULL"
        End If
        ' Float style with the invariant culture accepts a sign, a dot as decimal point and an
        ' exponent, but no thousands separator. So "12.5" and "-3" come back unchanged as bare
        ' literals, while "1,000" or "SI" fall through and are quoted. The original text is
        ' returned, not the parsed Decimal, so the number is not reformatted.
        If Decimal.TryParse(valor, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, numero) Then
            Return valor
        End If
        ' Text that does not parse is sent as a quoted string, leaving any conversion to the
        ' database. A whitespace-only value is not empty, fails the parse and also ends up here.
        Return "'" & SqlTexto(valor) & "'"
    End Function

End Class
