' Restores catalogs and movement records from sheets of an Excel workbook into SQL Server tables.
' Each routine reads one sheet through the ACE OLEDB provider into a DataSet and builds one T-SQL
' statement per row. It runs the statement with pfExecQuery and sorts the returned text into
' counters, writing problem rows and three summary rows to DataGridView1 and stepping pgb. catrel1
' and catrel2 turn parent names into ids by scanning DataSets passed in by the caller (id in
' column 0, name in column 1), catsimpleANT loads single-column catalogs, and restMOVS and restes
' use numSQL to turn numeric cells into unquoted SQL literals.
Imports System.Data.OleDb

Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a child catalog from a sheet where column 0 holds the item name and column 1 the
    ''' parent name. The parent is resolved against ids by trimmed, upper-cased name, and its id is
    ''' written to idcolumna.
    ''' </summary>
    Private Sub catrel1(tabla As String, columna As String, idcolumna As String, hoja As String, fname As String, ids As DataSet)
        Dim sqlstr As String
        ' The connection string sets no HDR, so ACE reads the sheet's first row as column names
        ' and returns only the rows below it as data.
        Dim cnx As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
        Dim da As New OleDbDataAdapter("select * from [" & hoja & "$]", cnx)
        da.TableMappings.Add("Table", "Test")
        Dim dfilas As New DataSet
        ' Fill opens and closes the connection itself. There is no Try here, so an unreadable file
        ' or a missing sheet raises to the caller, unlike catsimpleANT, restMOVS and restes.
        da.Fill(dfilas)

        ' With 10 data rows, Maximum is 9 and Value starts at 1. PerformStep reaches 9 on the
        ' eighth row and stays there, because PerformStep stops at Maximum. An empty sheet still
        ' gets Maximum 1, which keeps it at or above Minimum.
        pgb.Maximum = Math.Max(dfilas.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        pgb.Step = 1
        Dim encuentra As Boolean = False
        Dim idop As String = ""
        Dim newins As Integer
        Dim upd As Integer
        Dim fila As Integer
        Dim filaerr As Integer = 0
        For Each drfila As DataRow In dfilas.Tables(0).Rows
            fila += 1
            encuentra = False
            idop = ""
            pgb.PerformStep()
            ' DoEvents lets the form repaint the bar and handle other input while the loop runs on
            ' the UI thread.
            Application.DoEvents()

            ' This is a linear scan for each sheet row, and the first match wins. If ids holds the
            ' same name twice, the first id is used. A cell " norte " matches an ids name "NORTE".
            For Each drids As DataRow In ids.Tables(0).Rows

                If drfila(1).ToString.Trim.ToUpper = drids(1).ToString.Trim.ToUpper Then
                    encuentra = True
                    idop = drids(0).ToString
                    Exit For
                End If
            Next

            If encuentra Then
                ' Branch order matters. A sheet named with "Piso" or "odelo" is keyed by name plus
                ' parent id, so one name may exist under several parents. "egocio" also writes
                ' CBSAP from the third column. A sheet named with "ipoActiv" is keyed by name plus
                ' class. Any other sheet is keyed by name alone, so a new parent for an existing
                ' name overwrites the link, and a row with an empty name there is skipped.
                If hoja.Contains("Piso") Or hoja.Contains("odelo") Then
                    sqlstr = ""
                    ' Names are trimmed, upper-cased and have single quotes doubled, so a cell
                    ' PISO 'A' becomes the literal 'PISO ''A'''. idop goes into the WHERE as raw
                    ' text, and into VALUES through Val.
                    sqlstr &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "' and " & idcolumna & " = " & idop & "" & ")) "
                    sqlstr &= "  BEGIN"
                    sqlstr &= " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ") "
                    sqlstr &= " VALUES('" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idop) & ") "
                    sqlstr &= " END"
                    sqlstr &= " ELSE"
                    sqlstr &= "  BEGIN"
                    ' The UPDATE filters on the same name and parent id that it sets, so those two
                    ' columns keep their values.
                    sqlstr &= " UPDATE " & tabla & " SET " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & idcolumna & " = " & Val(idop) & " WHERE " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "' and " & idcolumna & " = " & idop & " "
                    sqlstr &= " END"
                ElseIf hoja.Contains("egocio") Then
                    sqlstr = ""
                    ' The existence check is on name alone. An existing row therefore gets its
                    ' parent id and its CBSAP, taken from sheet column 2, replaced.
                    sqlstr &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
                    sqlstr &= "  BEGIN"
                    sqlstr &= " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ", CBSAP) "
                    sqlstr &= " VALUES('" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idop) & ", '" & drfila(2).ToString.Trim.ToUpper.Replace("'", "''") & "') "
                    sqlstr &= " END"
                    sqlstr &= " ELSE"
                    sqlstr &= "  BEGIN"
                    sqlstr &= " UPDATE " & tabla & " SET " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & idcolumna & " = " & Val(idop) & ", CBSAP = '" & drfila(2).ToString.Trim.ToUpper.Replace("'", "''") & "' WHERE " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                    sqlstr &= " END"
                ElseIf drfila(0).ToString.Trim.ToUpper.Length > 0 AndAlso Not hoja.Contains("ipoActiv") Then
                    sqlstr = ""
                    sqlstr &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
                    sqlstr &= "  BEGIN"
                    sqlstr &= " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ") "
                    sqlstr &= " VALUES('" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idop) & ") "
                    sqlstr &= " END"
                    sqlstr &= " ELSE"
                    sqlstr &= "  BEGIN"
                    sqlstr &= " UPDATE " & tabla & " SET " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & idcolumna & " = " & Val(idop) & " WHERE " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                    sqlstr &= " END"
                ElseIf hoja.Contains("ipoActiv") Then
                    sqlstr = ""
                    ' This branch only inserts, and it checks the fixed column idClaseActivo
                    ' rather than idcolumna. An existing name and class pair is left untouched.
                    sqlstr &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "' and idClaseActivo = " & idop & ")) "
                    sqlstr &= "  BEGIN"
                    sqlstr &= " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ") "
                    sqlstr &= " VALUES('" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idop) & ") "
                    sqlstr &= " END"
                Else
                    ' This is reached only for an empty name on a sheet that is not "ipoActiv".
                    ' Such a row is skipped without a counter or a grid row.
                    Continue For
                End If
                ' The returned text is reused in sqlstr and is judged only by the characters it
                ' contains.
                sqlstr = pfExecQuery(sqlstr, Nothing)

                ' "-" is tested before "0", so a result that holds both counts in newins. newins
                ' is reported under REPETIDOS and upd under NUEVOS.
                If sqlstr.Contains("-") Then
                    newins += 1
                Else
                    If sqlstr.Contains("0") Then
                        filaerr += 1
                        Try
                            ' Each grid write is wrapped in an empty Try, so an exception from the
                            ' grid is ignored and the import goes on.
                            DataGridView1.Rows.Add({tabla, drfila(0).ToString.Trim.ToUpper, "ERROR"})
                        Catch ex As Exception

                        End Try
                    Else
                        upd += 1
                    End If
                End If
            Else
                ' fila is 1-based over the data rows, so 1 is the first row under the header.
                filaerr += 1
                Try
                    DataGridView1.Rows.Add({tabla, drfila(0).ToString.Trim.ToUpper, "SIN RELACION", fila.ToString})
                Catch ex As Exception

                End Try
            End If
        Next
        ' Three summary rows close each run, in a fixed order: the "-" count, the other successes,
        ' then the errors, including unmatched rows.
        Try
            DataGridView1.Rows.Add({tabla, "", "REPETIDOS", newins.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({tabla, "", "NUEVOS", upd.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({tabla, "", "ERRORES", filaerr.ToString})
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Like catrel1, but the row needs two parents: column 1 is resolved against ids and column 2
    ''' against ids2, with both ids written beside the name from column 0.
    ''' </summary>
    Private Sub catrel2(tabla As String, columna As String, idcolumna As String, idcolumna2 As String, hoja As String, fname As String, ids As DataSet, ids2 As DataSet)
        Dim sqlstr As String
        Dim cnx As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
        Dim da As New OleDbDataAdapter("select * from [" & hoja & "$]", cnx)
        da.TableMappings.Add("Table", "Test")
        Dim dfilas As New DataSet
        da.Fill(dfilas)

        pgb.Maximum = Math.Max(dfilas.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        pgb.Step = 1
        Dim encuentra As Boolean = False
        Dim idop As String = ""
        Dim idop2 As String = ""
        Dim newins As Integer
        Dim upd As Integer
        Dim fila As Integer
        Dim filaerr As Integer = 0
        For Each drfila As DataRow In dfilas.Tables(0).Rows
            fila += 1
            encuentra = False
            idop = ""
            pgb.PerformStep()
            Application.DoEvents()

            ' For each ids row whose name matches, every row of ids2 is scanned for column 2. If
            ' ids2 has no match, the outer scan continues through the remaining ids rows. The cost
            ' grows with sheet rows × ids rows × ids2 rows.
            For Each drids As DataRow In ids.Tables(0).Rows

                If drfila(1).ToString.Trim.ToUpper = drids(1).ToString.Trim.ToUpper Then
                    For Each drids2 As DataRow In ids2.Tables(0).Rows
                        If drfila(2).ToString.Trim.ToUpper = drids2(1).ToString.Trim.ToUpper Then
                            encuentra = True
                            idop = drids(0).ToString
                            idop2 = drids2(0).ToString
                            Exit For
                        End If
                    Next
                    ' The inner Exit For only leaves the ids2 loop, so this line stops the outer
                    ' scan once both ids are found.
                    If encuentra Then Exit For
                End If
            Next


            If encuentra Then
                sqlstr = ""
                ' The statement is insert-only, keyed by name plus both ids. A triple that already
                ' exists produces no change.
                sqlstr &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "' and " & idcolumna & " = " & idop & " and " & idcolumna2 & " = " & idop2 & ")) "
                sqlstr &= "  BEGIN"
                sqlstr &= " INSERT INTO " & tabla & "(" & columna & ", " & idcolumna & ", " & idcolumna2 & ") "
                sqlstr &= " VALUES('" & drfila(0).ToString.Trim.ToUpper.Replace("'", "''") & "', " & Val(idop) & ", " & Val(idop2) & ") "
                sqlstr &= " END"
                sqlstr = pfExecQuery(sqlstr, Nothing)

                If sqlstr.Contains("-") Then
                    newins += 1
                Else
                    If sqlstr.Contains("0") Then
                        filaerr += 1
                        Try
                            DataGridView1.Rows.Add({tabla, drfila(0).ToString.Trim.ToUpper, "ERROR"})
                        Catch ex As Exception

                        End Try
                    Else
                        upd += 1
                    End If
                End If
            Else
                filaerr += 1
                Try
                    DataGridView1.Rows.Add({tabla, drfila(0).ToString.Trim.ToUpper, "SIN RELACION", fila.ToString})
                Catch ex As Exception

                End Try
            End If
        Next
        Try
            DataGridView1.Rows.Add({tabla, "", "REPETIDOS", newins.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({tabla, "", "NUEVOS", upd.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({tabla, "", "ERRORES", filaerr.ToString})
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads a catalog with one text column, taking the value from sheet column nocolumna. Unlike
    ''' the other routines, it does not touch the progress bar.
    ''' </summary>
    Private Sub catsimpleANT(tabla As String, columna As String, hoja As String, fname As String, nocolumna As Integer)
        Dim sqlstr As String

        Dim cnx As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim dfilas As DataSet
        ' If the file or sheet cannot be read, a message is shown and the method returns before
        ' any grid rows are written.
        Try
            cnx = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            da = New OleDbDataAdapter("select * from [" & hoja & "$]", cnx)
            da.TableMappings.Add("Table", "Test")
            dfilas = New DataSet
            da.Fill(dfilas)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try

        Dim newins As Integer = 0
        Dim upd As Integer = 0
        Dim errs As Integer = 0
        Dim fila As Integer = 0
        For Each drfila As DataRow In dfilas.Tables(0).Rows
            fila += 1
            sqlstr = ""
            ' A DBNull cell gives an empty string, so an empty cell is inserted as '' the first
            ' time and then found as existing.
            sqlstr &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & drfila(nocolumna).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
            sqlstr &= "  BEGIN"
            sqlstr &= " INSERT INTO " & tabla & "(" & columna & ") "
            sqlstr &= " VALUES('" & drfila(nocolumna).ToString.Trim.ToUpper.Replace("'", "''") & "') "
            sqlstr &= "END"

            sqlstr = pfExecQuery(sqlstr, Nothing)
            ' The counter names are swapped relative to catrel1: here the "-" count is upd, which
            ' is still reported as REPETIDOS, and other successes are newins, reported as NUEVOS.
            If sqlstr.Contains("-") Then
                upd += 1
            Else
                If sqlstr.Contains("0") Then
                    errs += 1
                    Try
                        ' The error row shows sheet column 0 and the row number, even when the
                        ' value came from another column.
                        DataGridView1.Rows.Add({hoja, drfila(0).ToString.Trim.ToUpper, "ERROR", fila.ToString})
                    Catch ex As Exception

                    End Try
                Else
                    newins += 1
                End If
            End If
        Next
        Try
            DataGridView1.Rows.Add({hoja, "", "REPETIDOS", upd.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({hoja, "", "NUEVOS", newins.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({hoja, "", "ERRORES", errs.ToString})
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Sets the cost centre of existing assets in tblbien from a sheet with the named columns TAG
    ''' and CECO. Rows are matched by trimmed, upper-cased tag.
    ''' </summary>
    Private Sub restMOVS(hoja As String, fname As String)
        Dim newins As Integer = 0
        Dim upd As Integer = 0
        Dim errs As Integer = 0
        Dim filanum As Integer
        Dim sqlstr As String
        Dim pgbval As Integer
        Dim cnx As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim dfilas As DataSet
        Try
            cnx = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            da = New OleDbDataAdapter("select * from [" & hoja & "$]", cnx)
            da.TableMappings.Add("Table", "Test")
            dfilas = New DataSet
            da.Fill(dfilas)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try
        filanum = 0


        ' The progress bar uses the same Maximum and Minimum rule as catrel1.
        pgb.Maximum = Math.Max(dfilas.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()

        pgbval = 1

        pgb.Step = 1
        For Each drfila As DataRow In dfilas.Tables(0).Rows

            filanum += 1
            ' The first row with an empty first column is treated as end of data. The loop
            ' ends there, so later rows are skipped but the summary rows are still added.
            If drfila(0).ToString.Trim.ToUpper.Length <= 0 Then Exit For
            If pgbval < 10 Then
                pgbval += 1
            Else
                pgbval = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()
            Dim ceco As String = ""
            ' CECO must be NULL or a number. Otherwise the row is logged as ERROR with its
            ' data-row number and no SQL is sent.
            If Not numSQL(drfila("CECO"), ceco) Then
                errs += 1
                Try
                    DataGridView1.Rows.Add({"Restaura ES", drfila(0).ToString.Trim.ToUpper, "ERROR", filanum.ToString})
                Catch ex As Exception

                End Try
                Continue For
            End If
            sqlstr = ""
            ' ceco is inserted without quotes, which numSQL makes possible by returning only NULL
            ' or an invariant-culture number. A tag that matches no asset still sends the
            ' statement, and its count depends on the text pfExecQuery returns.
            sqlstr &= "update tblbien set bieF_Centro_Costos = " & ceco & " where bieF_Tag ='" & drfila("TAG").ToString.Trim.ToUpper.Replace("'", "''") & "'"
            sqlstr = pfExecQuery(sqlstr, Nothing)
            If sqlstr.Contains("-") Then
                upd += 1
            Else
                If sqlstr.Contains("0") Then
                    errs += 1
                    Try
                        DataGridView1.Rows.Add({"Restaura ES", drfila(0).ToString.Trim.ToUpper, "ERROR", filanum.ToString})
                    Catch ex As Exception

                    End Try
                Else
                    newins += 1
                End If
            End If
        Next
        Try
            DataGridView1.Rows.Add({"Restaura ES", "", "REPETIDOS", upd.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({"Restaura ES", "", "NUEVOS", newins.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({"Restaura ES", "", "ERRORES", errs.ToString})
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Inserts movement rows into tblES from a sheet whose header names match the table's columns.
    ''' Numeric columns are validated first, flags and entrega are sent as quoted text, and dates go
    ''' through pfFechaSQLoNulo.
    ''' </summary>
    Private Sub restes(hoja As String, fname As String)
        Dim newins As Integer = 0
        Dim upd As Integer = 0
        Dim errs As Integer = 0
        Dim filanum As Integer
        Dim sqlstr As String
        Dim pgbval As Integer
        Dim cnx As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim dfilas As DataSet
        Try
            cnx = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            da = New OleDbDataAdapter("select * from [" & hoja & "$]", cnx)
            da.TableMappings.Add("Table", "Test")
            dfilas = New DataSet
            da.Fill(dfilas)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Exit Sub
        End Try
        filanum = 0


        pgb.Maximum = Math.Max(dfilas.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()

        pgbval = 1

        pgb.Step = 1
        For Each drfila As DataRow In dfilas.Tables(0).Rows

            filanum += 1
            ' Same end-of-data rule as restMOVS: an empty first column ends the loop, and the
            ' summary rows are still added.
            If drfila(0).ToString.Trim.ToUpper.Length <= 0 Then Exit For
            If pgbval < 10 Then
                pgbval += 1
            Else
                pgbval = 1
            End If
            pgb.PerformStep()
            Application.DoEvents()
            ' A new dictionary is built for each row, so literals from an earlier row cannot leak
            ' into the next statement.
            Dim numeros As New System.Collections.Generic.Dictionary(Of String, String)
            Dim valido As Boolean = True
            ' All ten columns must exist in the sheet header, or drfila(col) raises. The first
            ' column that fails numSQL ends the check, and the row counts as one error.
            For Each col As String In {"Folio", "idBien", "idPisoS", "idUNS", "idUNE", "idResponsable", "idTipoSalida", "folioAnt", "idRespCF", "idRespC"}
                Dim lit As String = ""
                If Not numSQL(drfila(col), lit) Then
                    valido = False
                    Exit For
                End If
                numeros(col) = lit
            Next
            If Not valido Then
                errs += 1
                Try
                    DataGridView1.Rows.Add({"Restaura ES", drfila(0).ToString.Trim.ToUpper, "ERROR", filanum.ToString})
                Catch ex As Exception

                End Try
                Continue For
            End If
            sqlstr = ""
            ' No existence check is made, so loading the same sheet twice sends each insert again.
            sqlstr &= " insert into tblES(Folio,idBien,ispendiente,istransito,iscompleto,isfacturado,iscambiofolio,iscancelado,idPisoS,idUNS"
            sqlstr &= ",idUNE,idResponsable,idTipoSalida,feReg,fePendiente,feTransito,feCompleto,fePermisoProv,folioAnt,idRespCF,idRespC,entrega)"
            ' Flag columns are trimmed, upper-cased and quoted, so a cell "true" is sent as
            ' 'TRUE'.
            sqlstr &= "values (" & numeros("Folio") & "," & numeros("idBien") & ",'" & drfila("ispendiente").ToString.Trim.ToUpper.Replace("'", "''") & "','" & drfila("istransito").ToString.Trim.ToUpper.Replace("'", "''") & "','" & drfila("iscompleto").ToString.Trim.ToUpper.Replace("'", "''") & "','" & drfila("isfacturado").ToString.Trim.ToUpper.Replace("'", "''") & "','" & drfila("iscambiofolio").ToString.Trim.ToUpper.Replace("'", "''") & "','" & drfila("iscancelado").ToString.Trim.ToUpper.Replace("'", "''") & "'," & numeros("idPisoS") & "," & numeros("idUNS") & ""
            sqlstr &= "," & numeros("idUNE") & "," & numeros("idResponsable") & "," & numeros("idTipoSalida") & "," & pfFechaSQLoNulo(drfila("feReg")) & "," & pfFechaSQLoNulo(drfila("fePendiente")) & "," & pfFechaSQLoNulo(drfila("feTransito")) & "," & pfFechaSQLoNulo(drfila("feCompleto")) & "," & pfFechaSQLoNulo(drfila("fePermisoProv")) & "," & numeros("folioAnt") & "," & numeros("idRespCF") & "," & numeros("idRespC") & ",'" & drfila("entrega").ToString.Trim.ToUpper.Replace("'", "''") & "')"

            sqlstr = pfExecQuery(sqlstr, Nothing)
            If sqlstr.Contains("-") Then
                upd += 1
            Else
                If sqlstr.Contains("0") Then
                    errs += 1
                    Try
                        DataGridView1.Rows.Add({"Restaura ES", drfila(0).ToString.Trim.ToUpper, "ERROR", filanum.ToString})
                    Catch ex As Exception

                    End Try
                Else
                    newins += 1
                    ' A successful insert also adds a grid row showing sheet column 1 with the
                    ' INSERTAR status.
                    DataGridView1.Rows.Add({"Restaura ES", drfila(1).ToString.Trim.ToUpper, "INSERTAR", filanum.ToString})
                End If
            End If
        Next
        Try
            DataGridView1.Rows.Add({"Restaura ES", "", "REPETIDOS", upd.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({"Restaura ES", "", "NUEVOS", newins.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add({"Restaura ES", "", "ERRORES", errs.ToString})
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Validates a cell for use as an unquoted SQL number. It returns True with literal set to NULL
    ''' or the number, or False with literal set to "".
    ''' </summary>
    Private Function numSQL(valor As Object, ByRef literal As String) As Boolean
        ' DBNull gives an empty string here, which fails the parse below. An empty numeric cell is
        ' therefore an error, not NULL.
        Dim texto As String = valor.ToString.Trim
        Dim n As Decimal
        ' The comparison ignores case, so "null", "Null" and "NULL" all give the SQL keyword NULL.
        If texto.ToUpper = "NULL" Then
            literal = "NULL"
            Return True
        End If
        ' NumberStyles.Float accepts a sign, a decimal point, an exponent and surrounding spaces,
        ' but not thousands separators. Under a culture with a comma decimal, "12,5" parses to
        ' 12.5 and is written with InvariantCulture as "12.5". Under a dot-decimal culture,
        ' "1,250" fails.
        If Decimal.TryParse(texto, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, n) Then
            literal = n.ToString(Globalization.CultureInfo.InvariantCulture)
            Return True
        End If
        ' On failure the literal is cleared, so callers never reuse text from an earlier call.
        literal = ""
        Return False
    End Function

End Class
