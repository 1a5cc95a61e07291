' Restores catalog and movement data from an Excel workbook into database tables for the import
' form. Each routine reads one sheet through the ACE OLE DB provider and walks its rows while
' stepping the form's progress bar. For each row it builds one SQL batch and passes it to
' pfExecQuery. catrel1 and catrel2 first resolve parent ids by matching row text against datasets
' from the caller. catsimpleANT, restMOVS and restes work from the sheet alone, and restMOVS and
' restes check numeric cells with numSQL. Each routine ends by adding REPETIDOS, NUEVOS and
' ERRORES totals to DataGridView1.
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.Globalization

Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports a catalog sheet whose rows are linked to one parent catalog. Column 0 holds the
    ''' value to store and column 1 the parent's description, which is looked up in the first table
    ''' of ids (column 0 id, column 1 description). The SQL built depends on the sheet name in hoja.
    ''' Unlike the other routines, a failure while loading the sheet is not caught here, so it
    ''' propagates to the caller.
    ''' </summary>
    Private Sub catrel1(ByVal tabla As String, ByVal columna As String, ByVal idcolumna As String, ByVal hoja As String, ByVal fname As String, ByVal ids As DataSet)
        Dim query As String
        Dim conn As OleDbConnection, adp As OleDbDataAdapter, ds As DataSet

        ' Appending "$" to the sheet name addresses the worksheet as a table. Fill opens and
        ' closes the connection itself, and the sheet's rows end up in ds.Tables(0).
        conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '" & "; Extended Properties=Excel 8.0;")
        adp = New OleDbDataAdapter("select * from [" & hoja & "$]", conn)
        adp.TableMappings.Add("Table", "Test")
        ds = New DataSet
        adp.Fill(ds)

        ' The bar runs from 1 to rows-1 and steps once per row. For example, 10 rows give Maximum
        ' 9, and the last step stays clamped at 9. With 0 or 1 rows Math.Max keeps Maximum at 1,
        ' so it never falls below Minimum.
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        pgb.Step = 1

        Dim noerr As Integer = 0
        Dim norepetidos As Integer = 0

        Dim existe As Boolean = False
        Dim idexiste As String = ""

        Dim noinsert As Integer = 0

        Dim cc As Integer = 0

        ' cc is the 1-based position of the row among the rows read. It is shown in "SIN RELACION"
        ' grid rows so the user can find the row in the sheet.
        For Each r As DataRow In ds.Tables(0).Rows
            cc = cc + 1

            existe = False
            idexiste = ""
            pgb.PerformStep()

            Application.DoEvents()
            ' The parent is found with a linear scan that compares trimmed, upper-cased
            ' descriptions, so case and surrounding spaces do not matter. The first match wins if
            ' ids holds duplicate descriptions.
            For Each rr As DataRow In ids.Tables(0).Rows
                Dim desc1 As String = rr(1).ToString
                Dim desc4 As String = r(1).ToString
                If r(1).ToString.Trim.ToUpper = rr(1).ToString.Trim.ToUpper Then
                    existe = True
                    idexiste = rr(0).ToString
                    Exit For
                End If
            Next

            If existe Then

                ' Branches are tested in order: "Piso"/"odelo" first, then "egocio", then the
                ' rest. A sheet name that contains both "Piso" and "egocio" therefore takes the
                ' first branch.
                If hoja.Contains("Piso") Or hoja.Contains("odelo") Then
                    query = ""
                    ' The value is trimmed, upper-cased, and has single quotes doubled so it stays
                    ' inside the SQL string literal. Val turns the parent id text into a number;
                    ' an empty id becomes 0. In this branch the existence test keys on value and
                    ' parent together, so the same value may exist under different parents.
                    query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "' and " & idcolumna & " = " & Val(idexiste) & "))" & " "
                    query = query & "  BEGIN"
                    query = query & " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ") "
                    query = query & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idexiste) & ") "
                    query = query & " END"
                    query = query & " ELSE"
                    query = query & "  BEGIN"
                    ' When the pair already exists, the UPDATE targets the row matched by the same
                    ' value and parent id.
                    query = query & " UPDATE " & tabla & " SET " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "', " & idcolumna & " = " & Val(idexiste) & " WHERE " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "'" & " and " & idcolumna & " = " & Val(idexiste) & " "
                    query = query & " END"
                ElseIf hoja.Contains("egocio") Then
                    query = ""
                    ' Here the existence test keys on the value alone. An existing value is
                    ' therefore moved to the new parent, and its CBSAP is replaced with column 2
                    ' of the sheet.
                    query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "'))" & " "
                    query = query & "  BEGIN"
                    query = query & " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ", CBSAP) "
                    query = query & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idexiste) & ", '" & r(2).ToString.Trim.ToUpper.Replace("'", "''") & "') "
                    query = query & " END"
                    query = query & " ELSE"
                    query = query & "  BEGIN"
                    query = query & " UPDATE " & tabla & " SET " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "', " & idcolumna & " = " & Val(idexiste) & ", CBSAP = '" & r(2).ToString.Trim.ToUpper.Replace("'", "''") & "' WHERE " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "'"
                    query = query & " END"
                Else
                    ' This branch takes rows with non-empty column 0 on sheets not named like
                    ' "ipoActiv". Rows of other sheets with empty column 0 are skipped.
                    If r(0).ToString.Trim.ToUpper.Length > 0 AndAlso Not hoja.Contains("ipoActiv") Then
                        query = ""
                        query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "'))" & " "
                        query = query & "  BEGIN"
                        query = query & " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ") "
                        query = query & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idexiste) & ") "
                        query = query & " END"
                        query = query & " ELSE"
                        query = query & "  BEGIN"
                        ' Like the "egocio" case, the existence test keys on the value alone, so
                        ' an existing value is reassigned to the parent found for this row.
                        query = query & " UPDATE " & tabla & " SET " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "', " & idcolumna & " = " & Val(idexiste) & " WHERE " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "'"
                        query = query & " END"
                    ElseIf hoja.Contains("ipoActiv") Then
                        query = ""
                        ' This branch is insert-only and keys on value plus idClaseActivo. A pair
                        ' that already exists produces no statement inside the batch.
                        query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "' and idClaseActivo = " & Val(idexiste) & "))" & " "
                        query = query & "  BEGIN"
                        query = query & " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ") "
                        query = query & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idexiste) & ") "
                        query = query & " END"
                    Else
                        Continue For
                    End If
                End If
                ' query is reused to hold pfExecQuery's result string, which the checks below
                ' inspect.
                query = pfExecQuery(query, Nothing)

                ' A result containing "-" counts as repeated and is tested first, so a result
                ' holding both "-" and "0" is still a repeat. A result with "0" but no "-" counts
                ' as an error and gets a grid row. Any other result counts as new.
                If query.Contains("-") Then
                    norepetidos = norepetidos + 1
                Else
                    If query.Contains("0") Then
                        noerr = noerr + 1
                        Try

                            Dim row0 As String() = New String() {tabla, r(0).ToString.Trim.ToUpper, "ERROR"}
                            Me.DataGridView1.Rows.Add(row0)
                        Catch ex As Exception

                        End Try
                    Else
                        noinsert = noinsert + 1

                    End If
                End If

            Else
                ' A row whose description finds no parent never reaches the database. It counts as
                ' an error and is listed as "SIN RELACION" with its row position.
                noerr = noerr + 1
                Try
                    Dim row0 As String() = New String() {tabla, r(0).ToString.Trim.ToUpper, "SIN RELACION", cc.ToString}
                    Me.DataGridView1.Rows.Add(row0)
                Catch ex As Exception

                End Try

            End If
        Next

        ' Each summary row is added in its own Try, so a failure adding one row does not stop the
        ' others; failures are ignored.
        Try

            Dim row1 As String() = New String() {tabla, "", "REPETIDOS", norepetidos.ToString}
            Me.DataGridView1.Rows.Add(row1)
        Catch ex As Exception

        End Try
        Try

            Dim row2 As String() = New String() {tabla, "", "NUEVOS", noinsert.ToString}
            Me.DataGridView1.Rows.Add(row2)
        Catch ex As Exception

        End Try
        Try

            Dim row3 As String() = New String() {tabla, "", "ERRORES", noerr.ToString}
            Me.DataGridView1.Rows.Add(row3)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Like catrel1, but each row needs two parents. Column 1 is matched against ids and column 2
    ''' against ids2. The row is inserted with both ids, keyed on value plus both ids.
    ''' </summary>
    Private Sub catrel2(ByVal tabla As String, ByVal columna As String, ByVal idcolumna As String, ByVal idcolumna2 As String, ByVal hoja As String, ByVal fname As String, ByVal ids As DataSet, ByVal ids2 As DataSet)
        Dim query As String
        Dim conn As OleDbConnection, adp As OleDbDataAdapter, ds As DataSet
        conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '" & "; Extended Properties=Excel 8.0;")
        adp = New OleDbDataAdapter("select * from [" & hoja & "$]", conn)
        adp.TableMappings.Add("Table", "Test")
        ds = New DataSet
        adp.Fill(ds)
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        pgb.Step = 1

        Dim noerr As Integer = 0
        Dim norepetidos As Integer = 0

        Dim existe As Boolean = False
        Dim idexiste As String = ""

        Dim idexisteR As String = ""

        Dim noinsert As Integer = 0

        Dim cc As Integer = 0

        For Each r As DataRow In ds.Tables(0).Rows
            cc = cc + 1
            existe = False
            idexiste = ""
            pgb.PerformStep()
            Application.DoEvents()
            ' For each ids row whose description matches, the whole of ids2 is scanned for column
            ' 2. The first pair that matches both wins. If no ids2 row matches, the outer scan
            ' continues with the next ids row of the same description.
            For Each rr As DataRow In ids.Tables(0).Rows
                Dim desc1 As String = rr(1).ToString
                Dim desc4 As String = r(1).ToString
                If r(1).ToString.Trim.ToUpper = rr(1).ToString.Trim.ToUpper Then
                    For Each rrR As DataRow In ids2.Tables(0).Rows
                        If r(2).ToString.Trim.ToUpper = rrR(1).ToString.Trim.ToUpper Then
                            existe = True
                            idexiste = rr(0).ToString
                            idexisteR = rrR(0).ToString
                            Exit For
                        End If
                    Next
                    ' existe is set only in the inner loop, so this leaves the outer loop once a
                    ' full pair is found.
                    If existe Then Exit For

                End If
            Next
            If existe Then
                query = ""
                ' The batch is insert-only, so an existing triple is left unchanged. idexisteR is
                ' read only when existe is True, so a value left over from an earlier row is never
                ' used.
                query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & (r(0).ToString.Trim.ToUpper.Replace("'", "''")) & "' and " & idcolumna & " = " & Val(idexiste) & " and " & idcolumna2 & " = " & Val(idexisteR) & "))" & " "
                query = query & "  BEGIN"
                query = query & " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ", " & idcolumna2 & ") "
                query = query & " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idexiste) & ", " & Val(idexisteR) & ") "
                query = query & " END"
                Dim resu As String

                resu = pfExecQuery(query, Nothing)

                ' The same result classification as catrel1 applies: "-" means repeated, "0" means
                ' error, anything else means new.
                If resu.Contains("-") Then
                    norepetidos = norepetidos + 1
                Else
                    If resu.Contains("0") Then
                        noerr = noerr + 1
                        Try
                            Dim row0 As String() = New String() {tabla, r(0).ToString.Trim.ToUpper, "ERROR"}
                            Me.DataGridView1.Rows.Add(row0)
                        Catch ex As Exception

                        End Try
                    Else
                        noinsert = noinsert + 1

                    End If
                End If
            Else
                noerr = noerr + 1
                Try
                    Dim row0 As String() = New String() {tabla, r(0).ToString.Trim.ToUpper, "SIN RELACION", cc.ToString}
                    Me.DataGridView1.Rows.Add(row0)
                Catch ex As Exception

                End Try
            End If
        Next
        Try

            Dim row1 As String() = New String() {tabla, "", "REPETIDOS", norepetidos.ToString}
            Me.DataGridView1.Rows.Add(row1)
        Catch ex As Exception

        End Try
        Try

            Dim row2 As String() = New String() {tabla, "", "NUEVOS", noinsert.ToString}
            Me.DataGridView1.Rows.Add(row2)
        Catch ex As Exception

        End Try
        Try

            Dim row3 As String() = New String() {tabla, "", "ERRORES", noerr.ToString}
            Me.DataGridView1.Rows.Add(row3)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills a single-column catalog from column nocolumna (zero-based) of the sheet, inserting
    ''' each value that is not yet present. No row is skipped for being empty. This routine does not
    ''' touch the progress bar.
    ''' </summary>
    Private Sub catsimpleANT(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal nocolumna As Integer)
        Dim query As String

        Dim conn As OleDbConnection, adp As OleDbDataAdapter, ds As DataSet
        ' If the workbook or sheet cannot be read, the user sees the provider's message and
        ' nothing is imported or reported.
        Try
            conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '" & "; Extended Properties=Excel 8.0;")
            adp = New OleDbDataAdapter("select * from [" & hoja & "$]", conn)
            adp.TableMappings.Add("Table", "Test")
            ds = New DataSet
            adp.Fill(ds)

        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try


        Dim noerr As Integer = 0
        Dim norepetidos As Integer = 0
        Dim noinsert As Integer = 0
        Dim cc As Integer = 0
        For Each r As DataRow In ds.Tables(0).Rows
            cc = cc + 1
            query = ""
            ' The existence test and the insert use the same normalised text: trimmed, upper-cased
            ' and with quotes doubled. Values that differ only in case or surrounding spaces are
            ' therefore treated as one.
            query = query & "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & (r(nocolumna).ToString.Trim.ToUpper.Replace("'", "''")) & "'))" & " "
            query = query & "  BEGIN"
            query = query & " INSERT INTO " & tabla & "(" & columna & ") "
            query = query & " VALUES('" & r(nocolumna).ToString.Trim.ToUpper.Replace("'", "''") & "') "
            query = query & "END"
            Dim resu As String
            resu = pfExecQuery(query, Nothing)
            ' A row already present makes the batch do nothing, and the counting relies on
            ' pfExecQuery's result to tell it apart. The "-" check comes first, then "0".
            If resu.Contains("-") Then
                norepetidos = norepetidos + 1
            Else

                If resu.Contains("0") Then
                    noerr = noerr + 1
                    Try
                        ' The grid shows the imported column.
                        Dim row0 As String() = New String() {hoja, r(nocolumna).ToString.Trim.ToUpper, "ERROR", cc.ToString}
                        Me.DataGridView1.Rows.Add(row0)
                    Catch ex As Exception

                    End Try
                Else

                    noinsert = noinsert + 1
                End If
            End If
        Next

        Try

            Dim row1 As String() = New String() {hoja, "", "REPETIDOS", norepetidos.ToString}
            Me.DataGridView1.Rows.Add(row1)
        Catch ex As Exception

        End Try
        Try

            Dim row2 As String() = New String() {hoja, "", "NUEVOS", noinsert.ToString}
            Me.DataGridView1.Rows.Add(row2)
        Catch ex As Exception

        End Try
        Try

            Dim row3 As String() = New String() {hoja, "", "ERRORES", noerr.ToString}
            Me.DataGridView1.Rows.Add(row3)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reassigns the cost centre of assets. Each row's CECO value is written to bieF_Centro_Costos
    ''' of the tblbien rows whose bieF_Tag equals the row's TAG. The sheet must have CECO and TAG
    ''' columns, which are read by name.
    ''' </summary>
    Private Sub restMOVS(ByVal hoja As String, ByVal fname As String)
        Dim query As String

        Dim conn As OleDbConnection, adp As OleDbDataAdapter, ds As DataSet
        Try
            conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '" & "; Extended Properties=Excel 8.0;")
            adp = New OleDbDataAdapter("select * from [" & hoja & "$]", conn)
            adp.TableMappings.Add("Table", "Test")
            ds = New DataSet
            adp.Fill(ds)

        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try


        Dim noerr As Integer = 0
        Dim norepetidos As Integer = 0
        Dim noinsert As Integer = 0

        Dim xx As Integer = 1

        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        pgb.Step = 1

        Dim cc As Integer = 0
        For Each r As DataRow In ds.Tables(0).Rows
            cc = cc + 1
            ' The first row with an empty column 0 is treated as the end of data. Exit For leaves
            ' the loop, so the summary rows below are still added.
            If r(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit For
            End If

            If xx < 10 Then
                xx = xx + 1
            Else
                xx = 1
            End If

            pgb.PerformStep()
            Application.DoEvents()
            query = ""

            Dim ceco As String = ""
            ' CECO is spliced into the SQL unquoted, so it must first parse as a number. A cell
            ' that does not parse counts as an error and sends no query.
            If Not numSQL(r("CECO"), ceco) Then
                noerr = noerr + 1
                Try
                    Dim row0 As String() = New String() {"Restaura ES", r(0).ToString.Trim.ToUpper, "ERROR", cc.ToString}
                    Me.DataGridView1.Rows.Add(row0)
                Catch ex As Exception

                End Try
                Continue For
            End If

            ' The tag is trimmed, upper-cased and has its quotes doubled before comparison. For
            ' example, a CECO of "  0150 " becomes 150.
            query = query & "update tblbien set bieF_Centro_Costos = " & ceco & " where bieF_Tag ='" & r("TAG").ToString.Trim.ToUpper.Replace("'", "''") & "'"
            Dim resu As String
            resu = pfExecQuery(query, Nothing)
            ' Successful updates are counted under NUEVOS, because all routines use the same three
            ' counters.
            If resu.Contains("-") Then
                norepetidos = norepetidos + 1
            Else
                If resu.Contains("0") Then
                    noerr = noerr + 1
                    Try
                        Dim row0 As String() = New String() {"Restaura ES", r(0).ToString.Trim.ToUpper, "ERROR", cc.ToString}
                        Me.DataGridView1.Rows.Add(row0)
                    Catch ex As Exception

                    End Try
                Else
                    Dim row0 As String() = New String() {"Restaura ES", r(1).ToString.Trim.ToUpper, "INSERTAR", cc.ToString}
                    noinsert = noinsert + 1

                End If
            End If
        Next
        Try

            Dim row1 As String() = New String() {"Restaura ES", "", "REPETIDOS", norepetidos.ToString}
            Me.DataGridView1.Rows.Add(row1)
        Catch ex As Exception

        End Try
        Try

            Dim row2 As String() = New String() {"Restaura ES", "", "NUEVOS", noinsert.ToString}
            Me.DataGridView1.Rows.Add(row2)
        Catch ex As Exception

        End Try
        Try

            Dim row3 As String() = New String() {"Restaura ES", "", "ERRORES", noerr.ToString}
            Me.DataGridView1.Rows.Add(row3)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds records in tblES, one insert per sheet row, with columns read by name. No existence
    ''' check is made, so whether a row counts as repeated depends only on pfExecQuery's result.
    ''' </summary>
    Private Sub restes(ByVal hoja As String, ByVal fname As String)
        Dim query As String

        Dim conn As OleDbConnection, adp As OleDbDataAdapter, ds As DataSet
        Try
            conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '" & "; Extended Properties=Excel 8.0;")
            adp = New OleDbDataAdapter("select * from [" & hoja & "$]", conn)
            adp.TableMappings.Add("Table", "Test")
            ds = New DataSet
            adp.Fill(ds)

        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try


        Dim noerr As Integer = 0
        Dim norepetidos As Integer = 0
        Dim noinsert As Integer = 0

        Dim xx As Integer = 1

        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        pgb.Step = 1

        Dim cc As Integer = 0
        For Each r As DataRow In ds.Tables(0).Rows
            cc = cc + 1
            ' As in restMOVS, the first row with an empty column 0 ends the import. Later rows are
            ' ignored, but the totals are still reported.
            If r(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit For
            End If

            If xx < 10 Then
                xx = xx + 1
            Else
                xx = 1
            End If

            pgb.PerformStep()
            Application.DoEvents()
            query = ""

            ' These ten columns go into the SQL unquoted, so each must pass numSQL. nums maps each
            ' column name to its invariant-culture literal for building the insert.
            Dim campos As String() = New String() {"Folio", "idBien", "idPisoS", "idUNS", "idUNE", "idResponsable", "idTipoSalida", "folioAnt", "idRespCF", "idRespC"}
            Dim nums As New Dictionary(Of String, String)
            Dim valido As Boolean = True
            For Each campo As String In campos
                Dim lit As String = ""
                If Not numSQL(r(campo), lit) Then
                    valido = False
                    Exit For
                End If
                nums(campo) = lit
            Next
            ' A single bad numeric cell rejects the whole row before any SQL is sent. The row
            ' counts as an error and is listed with its position.
            If Not valido Then
                noerr = noerr + 1
                Try
                    Dim row0 As String() = New String() {"Restaura ES", r(0).ToString.Trim.ToUpper, "ERROR", cc.ToString}
                    Me.DataGridView1.Rows.Add(row0)
                Catch ex As Exception

                End Try
                Continue For
            End If

            ' The status flags (is...) and entrega are sent as quoted upper-cased text, not as
            ' numbers.
            query = query & " insert into tblES(Folio,idBien,ispendiente,istransito,iscompleto,isfacturado,iscambiofolio,iscancelado,idPisoS,idUNS"
            query = query & ",idUNE,idResponsable,idTipoSalida,feReg,fePendiente,feTransito,feCompleto,fePermisoProv,folioAnt,idRespCF,idRespC,entrega)"
            query = query & "values (" & nums("Folio") & "," & nums("idBien") & ",'" & r("ispendiente").ToString.Trim.ToUpper.Replace("'", "''") & "','" & r("istransito").ToString.Trim.ToUpper.Replace("'", "''") & "','" & r("iscompleto").ToString.Trim.ToUpper.Replace("'", "''") & "','" & r("isfacturado").ToString.Trim.ToUpper.Replace("'", "''") & "','" & r("iscambiofolio").ToString.Trim.ToUpper.Replace("'", "''") & "','" & r("iscancelado").ToString.Trim.ToUpper.Replace("'", "''") & "'," & nums("idPisoS") & "," & nums("idUNS") & ""
            ' Each date goes through CDate, which parses with the current culture, and then
            ' through pfFechaSQL. An empty date cell is sent as NULL; an unparsable one throws here.
            query = query & "," & nums("idUNE") & "," & nums("idResponsable") & "," & nums("idTipoSalida") & "," & pfFechaSQLoNulo(r("feReg")) & "," & pfFechaSQLoNulo(r("fePendiente")) & "," & pfFechaSQLoNulo(r("feTransito")) & "," & pfFechaSQLoNulo(r("feCompleto")) & "," & pfFechaSQLoNulo(r("fePermisoProv")) & "," & nums("folioAnt") & "," & nums("idRespCF") & "," & nums("idRespC") & ",'" & r("entrega").ToString.Trim.ToUpper.Replace("'", "''") & "')"
            Dim resu As String
            resu = pfExecQuery(query, Nothing)
            ' A successful insert is both counted and listed as "INSERTAR", showing the row's
            ' column 1.
            If resu.Contains("-") Then
                norepetidos = norepetidos + 1
            Else
                If resu.Contains("0") Then
                    noerr = noerr + 1
                    Try
                        Dim row0 As String() = New String() {"Restaura ES", r(0).ToString.Trim.ToUpper, "ERROR", cc.ToString}
                        Me.DataGridView1.Rows.Add(row0)
                    Catch ex As Exception

                    End Try
                Else
                    Dim row0 As String() = New String() {"Restaura ES", r(1).ToString.Trim.ToUpper, "INSERTAR", cc.ToString}
                    Me.DataGridView1.Rows.Add(row0)
                    noinsert = noinsert + 1

                End If
            End If
        Next
        Try

            Dim row1 As String() = New String() {"Restaura ES", "", "REPETIDOS", norepetidos.ToString}
            Me.DataGridView1.Rows.Add(row1)
        Catch ex As Exception

        End Try
        Try

            Dim row2 As String() = New String() {"Restaura ES", "", "NUEVOS", noinsert.ToString}
            Me.DataGridView1.Rows.Add(row2)
        Catch ex As Exception

        End Try
        Try

            Dim row3 As String() = New String() {"Restaura ES", "", "ERRORES", noerr.ToString}
            Me.DataGridView1.Rows.Add(row3)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns a cell value into a numeric SQL literal, returning False when it is not a number.
    ''' Parsing uses the invariant culture with NumberStyles.Float: surrounding spaces, a sign, a
    ''' decimal point and an exponent are allowed, but thousands separators are not. For example, "
    ''' 007 " gives "7", "1.5E3" gives "1500", and "12,5" fails.
    ''' </summary>
    Private Function numSQL(ByVal valor As Object, ByRef literal As String) As Boolean
        Dim d As Decimal
        ' An empty cell arrives as DBNull, not Nothing. Its ToString is empty, so TryParse fails
        ' and the cell is rejected. Values outside Decimal's range also fail.
        If valor IsNot Nothing AndAlso Decimal.TryParse(valor.ToString.Trim, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
            literal = d.ToString(CultureInfo.InvariantCulture)
            Return True
        End If
        ' literal is cleared on failure, so callers never get a partial value.
        literal = ""
        Return False
    End Function

End Class
