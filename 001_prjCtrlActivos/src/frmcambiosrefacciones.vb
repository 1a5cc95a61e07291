' Lets a user review pending changes to spare-part records and either apply or skip them, in one
' of two modes chosen by the public relacion flag. In log mode the grid lists rows of
' tblLogRefacciones, and applying copies each ticked row's valor into the column of tblRefacciones
' that the row names. In conversion mode consultar lists rows of tblconversion, and applying sets
' the part's idrel to the new relation. lfCargarGrid rebuilds the grid with a leading checkbox
' column, so every handler reads data columns by fixed positions shifted by one. Query keeps the
' last listing so each apply or skip can rerun it, and the grid can be exported as a SpreadsheetML
' file.
Imports System.Data.SqlClient
Public Class frmcambiosrefacciones

    Private ds As DataSet
    ''' <summary>
    ''' The last listing query. The apply and skip handlers rerun it, so rows whose state they
    ''' changed drop out of a pending listing.
    ''' </summary>
    Private Query As String = ""
    ''' <summary>
    ''' Mirrors rbatendida when a query is built. True lists finished items (aplicada = 1 or estado
    ''' = 1); False lists pending ones (0).
    ''' </summary>
    Private isatendida As Boolean = False
    ''' <summary>
    ''' Selects the mode. False works on tblLogRefacciones and True on tblconversion; the query,
    ''' apply and skip handlers all branch on it.
    ''' </summary>
    Public relacion As Boolean = False
    ''' <summary>
    ''' Filled by lfCargarItemDesdeGrid for the current row of the conversion list: the part, the column
    ''' a conversion changes and its new relation. The apply loops declare locals with the same names that
    ''' hide these fields.
    ''' </summary>
    Dim campo As String = ""
    Dim valor As String = ""
    Dim idrefaccion As String = ""
    Dim idselec As String = ""
    ''' <summary>
    ''' Target path of the export, set by tsbExportarListado_Click before ExportToExcel writes to
    ''' it.
    ''' </summary>
    Dim Flnm As String
    ''' <summary>
    ''' Builds the conversion listing for the chosen date range and state. The two queries differ
    ''' only in the estado label and the estado filter, so rows with estado -1, set by skipping,
    ''' match neither branch and are never listed.
    ''' </summary>
    Private Sub consultar()
        If rbatendida.Checked Then
            isatendida = True
        Else
            isatendida = False
        End If
        Dim Qhist As String = ""
        If isatendida = True Then
            Qhist = Qhist & "    select 'ATENDIDA' AS estado,NO_inventario,linea,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,cantidad,fecha_entrada," &
        "  idconversion,idrefacciones, tblconversion.idrel as idnewrel from tblRefacciones" _
       & "  inner join tblrelacion on idrelacion = idrel" _
       & "  inner join tblPosiciones on idposiciones = idalmacen" _
       & "  inner join tblCondiciones on idcondiciones = idcondicion" _
       & "  inner join tblconversion on idref = idRefacciones" _
       & "  where estado_ref = 0" _
       & "  and tblconversion.estado = 1 and tblconversion.fecha >=" & FechaSQLinicio(dti.Value) & " and tblconversion.fecha <=" & FechaSQLfin(dtf.Value)
        Else
            Qhist = Qhist & "    select 'NO ATENDIDA' AS estado,NO_inventario,linea,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,cantidad,fecha_entrada," &
        "  idconversion,idrefacciones, tblconversion.idrel as idnewrel from tblRefacciones" _
       & "  inner join tblrelacion on idrelacion = idrel" _
       & "  inner join tblPosiciones on idposiciones = idalmacen" _
       & "  inner join tblCondiciones on idcondiciones = idcondicion" _
       & "  inner join tblconversion on idref = idRefacciones" _
       & "  where estado_ref = 0" _
       & "  and tblconversion.estado = 0 and tblconversion.fecha >=" & FechaSQLinicio(dti.Value) & " and tblconversion.fecha <=" & FechaSQLfin(dtf.Value)
        End If
        ' Stored in Query so that btnAplicar_Click and btnOmitir_Click reload this conversion
        ' listing, not the log query that btnConsultar_Click built first.
        Query = Qhist
        lfCargarGrid(Query)
        ' Runs after loading, so with the checkbox at index 0, indexes 3 and 4 hide linea and
        ' descripcion. The Try covers a grid with fewer columns.
        Try
            Grid.Columns(3).Visible = False
            Grid.Columns(4).Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Always builds the log query first and sets the buttons from the radio choice. In conversion
    ''' mode consultar then replaces Query, so TextBox1 keeps showing the log query while the grid
    ''' shows conversions.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        If rbatendida.Checked Then
            isatendida = True
        Else
            isatendida = False
        End If
        Dim Qhist As String = ""
        If isatendida = True Then
            ' Log entries in the date range, newest first. aplicada is 1 for applied entries and 0
            ' for pending ones.
            Qhist = Qhist & "SELECT  idlogrefacciones, idrefaccion, identrada, iddetalles, fecha,no_inventario, cambio, dato_anterior,dato_nuevo, campo, aplicada, valor " & vbCrLf _
        & "  FROM tblLogRefacciones inner join tblRefacciones on idrefacciones = idrefaccion where aplicada = 1 and (fecha>=" & FechaSQLinicio(dti.Value) & " and fecha<=" & FechaSQLfin(dtf.Value) & ") order by  fecha  desc"
            ' Finished rows cannot be applied or skipped again, so both action buttons are hidden;
            ' this visibility also holds in conversion mode.
            btnOmitir.Visible = False
            btnAplicar.Visible = False
        Else
            Qhist = Qhist & "SELECT  idlogrefacciones, idrefaccion, identrada, iddetalles, fecha,no_inventario, cambio, dato_anterior,dato_nuevo, campo, aplicada, valor " & vbCrLf _
       & "  FROM tblLogRefacciones inner join tblRefacciones on idrefacciones = idrefaccion where aplicada = 0 and (fecha>=" & FechaSQLinicio(dti.Value) & " and fecha<=" & FechaSQLfin(dtf.Value) & ") order by  fecha  desc"
            btnOmitir.Visible = True
            btnAplicar.Visible = True
        End If
        Query = Qhist
        TextBox1.Text = Query
        Try
            Grid.Columns(3).Visible = False
            Grid.Columns(4).Visible = False
        Catch ex As Exception
        End Try
        If relacion = True Then
            consultar()
        Else
            lfCargarGrid(Query)
        End If
    End Sub
    ''' <summary>
    ''' Fills a DataSet table named BienCon from consulta and binds it after inserting an unbound
    ''' checkbox column at index 0, which shifts each query column one place right. In the log
    ''' listing idlogrefacciones lands at 1, campo at 10 and valor at 12; in the conversion listing
    ''' idconversion lands at 12, idrefacciones at 13 and idnewrel at 14.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String)

        Dim pCnx As SqlConnection
        Dim myAdapter As SqlDataAdapter
        Dim myDataSet As DataSet

        Dim qry As String = consulta

        pCnx = pfAbrirConexionEx()
        myAdapter = New SqlDataAdapter(qry, pCnx)
        myDataSet = New DataSet

        Try
            ' Fill runs before the columns are cleared, so a failed query shows its message and
            ' leaves the previous grid and its ticks in place.
            myAdapter.Fill(myDataSet, "BienCon")

            Me.Grid.Columns.Clear()

            ' Added before DataSource is set so it stays first; the handlers read each row's tick
            ' from Grid(0, i).
            Me.Grid.Columns.Add(New DataGridViewCheckBoxColumn)
            Me.Grid.DataSource = myDataSet.Tables("BienCon")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            myAdapter.Dispose()
        End Try
    End Sub

    Private Sub cargaGrid(ByVal con As String)
        Dim cmd As New System.Data.SqlClient.SqlCommand
        Dim cnx As SqlConnection

        cnx = pfAbrirConexionEx()
        cnx.Open()
        cmd.Connection = cnx
        cmd.CommandType = CommandType.Text

        Dim strSql As String = "SELECT * FROM tblInsidencias WHERE FECHA >= " & FechaSQL(dti.Value) & " AND FECHA <= " & FechaSQL(dtf.Value)
    End Sub

    ''' <summary>
    ''' Both date pickers start at the current moment, and the grid stays empty until
    ''' btnConsultar_Click runs a query.
    ''' </summary>
    Private Sub frmcambiosrefacciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargaGrid("SELECT Tipo, Descripcion, Fecha, tag FROM tblInsidencias")

        dti.Value = Now
        dtf.Value = Now
    End Sub

    ''' <summary>
    ''' Same steps as anterior: marks each ticked log entry applied and writes its valor into the
    ''' part, then reloads Query.
    ''' </summary>
    Private Sub modificar2()
        Dim i As Integer = 0

        Try
            For i = 0 To Grid.Rows.Count - 1


                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(i).Cells(0)
                Grid.Rows(i).Selected = True
            Next i
        Catch ex As Exception

        End Try
        Dim ndseleccionados As Integer = 0
        Try
            For i = 0 To Grid.Rows.Count - 1
                Dim chek As Boolean = Grid(0, i).Value
                Dim idlog As String = Grid(1, i).Value
                Dim idrefaccion As String = Grid(2, i).Value
                Dim campo As String = Grid(10, i).Value
                Dim valor As String = Grid(12, i).Value
                If chek = True Then
                    Dim resexe As String = pfExecQuery("UPDATE tblLogRefacciones set aplicada = 1 where idlogrefacciones=" & CLng(idlog), Nothing)


                    If resexe.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")
                    End If
                    resexe = pfExecQuery("update tblRefacciones set " & NombreColumna(campo) & " = '" & valor.Replace("'", "''") & "' where idrefacciones = " & CLng(idrefaccion), Nothing)
                    If resexe.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")
                    Else
                        ndseleccionados = ndseleccionados + 1
                    End If

                End If
            Next i
        Catch ex As Exception

        End Try
        If ndseleccionados > 0 Then
            MessageBox.Show("Cambios aplicados: " & ndseleccionados.ToString)
        End If
        lfCargarGrid(Query)
    End Sub
    ''' <summary>
    ''' Applies each ticked row of the log listing. It marks the log entry aplicada = 1, writes
    ''' valor into the tblRefacciones column named by campo, then reports the count and reruns
    ''' Query.
    ''' </summary>
    Private Sub anterior()
        Dim i As Integer = 0

        Try
            ' Moving the current cell through each row ends an edit still open on a checkbox, so
            ' the second loop reads the value just ticked. Each move also raises Grid_RowEnter.
            For i = 0 To Grid.Rows.Count - 1


                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(i).Cells(0)
                Grid.Rows(i).Selected = True
            Next i
        Catch ex As Exception

        End Try
        Dim ndseleccionados As Integer = 0
        Try
            For i = 0 To Grid.Rows.Count - 1
                ' Grid(column, row) takes the column index first; the positions match the log
                ' layout that lfCargarGrid produces.
                Dim chek As Boolean = Grid(0, i).Value
                Dim idlog As String = Grid(1, i).Value
                Dim idrefaccion As String = Grid(2, i).Value
                Dim campo As String = Grid(10, i).Value
                Dim valor As String = Grid(12, i).Value
                If chek = True Then
                    ' The log entry is marked before the part changes. If the mark fails, the
                    ' message is shown but the part update still runs.
                    Dim resexe As String = pfExecQuery("UPDATE tblLogRefacciones set aplicada = 1 where idlogrefacciones=" & CLng(idlog), Nothing)


                    If resexe.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")
                    End If
                    ' The column comes from campo through NombreColumna, and the value is quoted
                    ' with apostrophes doubled: valor O'Neil is sent as 'O''Neil' and stored as
                    ' written.
                    resexe = pfExecQuery("update tblRefacciones set " & NombreColumna(campo) & " = '" & valor.Replace("'", "''") & "' where idrefacciones = " & CLng(idrefaccion), Nothing)
                    If resexe.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")
                    Else
                        ' Only part updates whose result holds no 0 are counted. CLng throws on a
                        ' non-numeric id, and the Catch after the loop then ends processing, while
                        ' rows already handled keep their changes.
                        ndseleccionados = ndseleccionados + 1
                    End If

                End If
            Next i
        Catch ex As Exception

        End Try
        If ndseleccionados > 0 Then
            MessageBox.Show("Cambios aplicados: " & ndseleccionados.ToString)
        End If
        lfCargarGrid(Query)
    End Sub
    ''' <summary>
    ''' In conversion mode, each ticked row gets tblconversion.estado = 1, and idnewrel is copied
    ''' into the part's idrel; log mode is handed to anterior.
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        Dim i As Integer = 0

        If relacion = False Then
            anterior()
            Exit Sub
        End If
        Try
            For i = 0 To Grid.Rows.Count - 1
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(i).Cells(0)
                Grid.Rows(i).Selected = True
            Next i
        Catch ex As Exception

        End Try
        Dim ndseleccionados As Integer = 0
        Try
            For i = 0 To Grid.Rows.Count - 1
                Dim chek As Boolean = Grid(0, i).Value
                ' Positions follow the conversion layout: 12 is idconversion, 13 is idrefacciones
                ' and 14 is idnewrel, while column 10 here holds cantidad.
                Dim idlog As String = Grid(12, i).Value
                Dim idrefaccion As String = Grid(13, i).Value
                Dim campo As String = Grid(10, i).Value
                Dim valor As String = Grid(14, i).Value
                If chek = True Then
                    Dim resexe As String = pfExecQuery("UPDATE tblconversion set estado = 1 where idconversion=" & CLng(idlog), Nothing)


                    If resexe.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")
                    End If
                    ' idrel is written as a quoted literal, with apostrophes doubled, taken from
                    ' idnewrel, the relation the conversion recorded.
                    resexe = pfExecQuery("update tblRefacciones set idrel = '" & valor.Replace("'", "''") & "' where idrefacciones = " & CLng(idrefaccion), Nothing)
                    If resexe.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")
                    Else
                        ndseleccionados = ndseleccionados + 1
                    End If

                End If
            Next i
        Catch ex As Exception

        End Try
        If ndseleccionados > 0 Then
            MessageBox.Show("Cambios aplicados: " & ndseleccionados.ToString)
        End If

        lfCargarGrid(Query)

    End Sub
    ''' <summary>
    ''' Skips ticked log rows by setting aplicada = -1, which neither listing filter matches, so
    ''' they vanish from both views; the part row is not changed.
    ''' </summary>
    Private Sub omitir2()
        Dim i As Integer = 0

        Try
            For i = 0 To Grid.Rows.Count - 1


                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(i).Cells(0)
                Grid.Rows(i).Selected = True
            Next i
        Catch ex As Exception

        End Try
        Dim ndseleccionados As Integer = 0
        Try
            For i = 0 To Grid.Rows.Count - 1
                Dim chek As Boolean = Grid(0, i).Value
                Dim idlog As String = Grid(1, i).Value
                Dim idrefaccion As String = Grid(2, i).Value
                Dim campo As String = Grid(10, i).Value
                Dim valor As String = Grid(12, i).Value
                If chek = True Then
                    Dim resexe3 As String = pfExecQuery("UPDATE tblLogRefacciones set aplicada = -1 where idlogrefacciones=" & CLng(idlog), Nothing)


                    If resexe3.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")

                    End If

                    Dim qupdate As String = "update tblRefacciones set " & campo & " = '" & valor & "' where idrefacciones = " & idrefaccion
                    ' Counting does not depend on the log update: this fixed text holds no 0, so
                    ' each ticked row reaching here is counted.
                    Dim resexe As String = "11"
                    If resexe.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")
                    Else
                        ndseleccionados = ndseleccionados + 1
                    End If

                End If
            Next i
        Catch ex As Exception

        End Try
        If ndseleccionados > 0 Then
            MessageBox.Show("Cambios omitidos: " & ndseleccionados.ToString)
        End If
        lfCargarGrid(Query)
    End Sub
    ''' <summary>
    ''' Conversion-mode skip: sets estado = -1 on each ticked conversion and leaves the part's idrel
    ''' as it was; log mode goes to omitir2.
    ''' </summary>
    Private Sub btnOmitir_Click(sender As Object, e As EventArgs) Handles btnOmitir.Click
        Dim i As Integer = 0
        If relacion = False Then
            omitir2()
            Exit Sub
        End If

        Try
            For i = 0 To Grid.Rows.Count - 1


                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(i).Cells(0)
                Grid.Rows(i).Selected = True
            Next i
        Catch ex As Exception

        End Try
        Dim ndseleccionados As Integer = 0
        Try
            For i = 0 To Grid.Rows.Count - 1
                Dim chek As Boolean = Grid(0, i).Value
                ' Reads columns 12 and 13 by the conversion layout that consultar produces.
                Dim idlog As String = Grid(12, i).Value
                Dim idrefaccion As String = Grid(13, i).Value
                Dim campo As String = Grid(10, i).Value
                Dim valor As String = Grid(14, i).Value
                If chek = True Then
                    Dim resexe As String = pfExecQuery("UPDATE tblconversion set estado = -1 where idconversion=" & CLng(idlog), Nothing)


                    ' Here, unlike omitir2, the count follows the update result.
                    If resexe.Contains("0") Then
                        MessageBox.Show("No se actualizó el log")
                    Else
                        ndseleccionados = ndseleccionados + 1
                    End If

                End If
            Next i
        Catch ex As Exception

        End Try
        If ndseleccionados > 0 Then
            MessageBox.Show("Cambios aplicados: " & ndseleccionados.ToString)
        End If
        lfCargarGrid(Query)
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
    ''' <summary>
    ''' Reads the row by column names that exist only in the conversion listing. In log mode the
    ''' first lookup throws, the Catch swallows it, and the fields and labels keep their previous
    ''' values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)


        Try
            idrefaccion = Grid.Rows(pintRowIndex).Cells("idrefacciones").Value
            valor = Grid.Rows(pintRowIndex).Cells("idnewrel").Value
            campo = "idrel"
            idselec = Grid.Rows(pintRowIndex).Cells("idconversion").Value
            Dim resultado As String = ""
            Dim arreglos As String()
            Dim Qref As String = ""
            Qref = Qref & "select linea,descripcion,marca,modelo from tblconversion " _
            & " inner join tblrelacion on idrelacion = idrel where idconversion = " & CLng(idselec)
            ' The result is split on @, and its first four parts go on separate lines, so A@B@C@D
            ' shows as four lines. Fewer parts make arreglos(3) throw, which skips the rest and
            ' leaves lblant unchanged.
            resultado = getdatos(Qref, 4)
            arreglos = resultado.Split("@")
            resultado = arreglos(0) & vbCrLf & arreglos(1) & vbCrLf & arreglos(2) & vbCrLf & arreglos(3)
            lblNew.Text = resultado

            Qref = ""
            ' Same lookup, joined through idrelant (the relation before the conversion), for
            ' lblant.
            Qref = Qref & "select linea,descripcion,marca,modelo from tblconversion " _
           & " inner join tblrelacion on idrelacion = idrelant where idconversion = " & CLng(idselec)
            resultado = getdatos(Qref, 4)
            arreglos = resultado.Split("@")
            resultado = arreglos(0) & vbCrLf & arreglos(1) & vbCrLf & arreglos(2) & vbCrLf & arreglos(3)
            lblant.Text = resultado
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fires whenever a row becomes current, including each step of the selection loops in the
    ''' apply and skip handlers, so the labels end on the last row visited.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Deletes any earlier export first. A delete that fails, as when the file is still open, shows
    ''' a message and stops with the cursor restored.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"

        Try
            If System.IO.File.Exists(Flnm) Then
                System.IO.File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' With no rows nothing is written, so the file just deleted is missing and Process.Start
        ' fails without a message.
        If Grid.RowCount > 0 Then
            ExportToExcel(Grid)
        End If

        Try
            ' Opens the file with the program the system associates with .xls.
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes the grid line by line as SpreadsheetML XML: one header row from HeaderText, then one
    ''' row per grid row, with each cell typed String. Only the first five columns get a fixed width
    ''' of 100.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim strFile As System.IO.StreamWriter
        strFile = New System.IO.StreamWriter(Flnm, False)
        strFile.WriteLine("<?xml version=""1.0""?>")
        strFile.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        strFile.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        strFile.WriteLine("    <Styles>")
        strFile.WriteLine("        <Style ss:ID=""hdr"">")
        strFile.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        strFile.WriteLine("            <Borders>")
        strFile.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strFile.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strFile.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strFile.WriteLine("            </Borders>")
        strFile.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        strFile.WriteLine("        </Style>")
        strFile.WriteLine("        <Style ss:ID=""ksg"">")
        strFile.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        strFile.WriteLine("            <Borders/>")
        strFile.WriteLine("            <Font ss:FontName=""Calibri""/>")
        strFile.WriteLine("        </Style>")
        strFile.WriteLine("        <Style ss:ID=""isi"">")
        strFile.WriteLine("            <Borders>")
        strFile.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strFile.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strFile.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strFile.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strFile.WriteLine("            </Borders>")
        strFile.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        strFile.WriteLine("        </Style>")
        strFile.WriteLine("    </Styles>")
        strFile.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        strFile.WriteLine("        <Table>")
        strFile.WriteLine("            <Column ss:Width=""100""/>")
        strFile.WriteLine("            <Column ss:Width=""100""/>")
        strFile.WriteLine("            <Column ss:Width=""100""/>")
        strFile.WriteLine("            <Column ss:Width=""100""/>")
        strFile.WriteLine("            <Column ss:Width=""100""/>")
        strFile.WriteLine("            <Row ss:StyleID=""ksg"">")
        ' The header row includes the checkbox column at index 0, which has no header text set.
        For column As Integer = 0 To DGV.Columns.Count - 1
            ' DoEvents lets the form repaint during long exports.
            Application.DoEvents()
            strFile.WriteLine("            <Cell ss:StyleID=""hdr"">")
            strFile.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(column).HeaderText)
            strFile.WriteLine("            </Cell>")
        Next
        strFile.WriteLine("            </Row>")

        ' The grid has no new-row line (AllowUserToAddRows is off), so every row is written.
        For row As Integer = 0 To DGV.RowCount - 1
            Application.DoEvents()
            strFile.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For column As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                strFile.WriteLine("        <Cell ss:StyleID=""isi"">")
                Try
                    ' Values are trimmed and XML-escaped, so A&B is written as A&amp;B. A cell
                    ' whose Value is Nothing makes ToString throw and is written as an empty cell
                    ' instead.
                    strFile.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(column, row).Value.ToString.Trim))
                Catch ex As Exception
                    strFile.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try
                strFile.WriteLine("        </Cell>")
            Next
            strFile.WriteLine("        </Row>")

        Next
        strFile.WriteLine("        </Table>")
        strFile.WriteLine("    </Worksheet>")
        strFile.WriteLine("</Workbook>")
        ' Close flushes the writer and releases the file, so Process.Start can open it afterwards.
        strFile.Close()
        strFile = Nothing
    End Sub

    ''' <summary>
    ''' Turns a name into a bracketed T-SQL identifier and doubles any closing bracket, so a]b
    ''' becomes [a]]b] and the name cannot end the identifier early.
    ''' </summary>
    Private Function NombreColumna(ByVal nombre As String) As String
        Return "[" & nombre.Replace("]", "]]") & "]"
    End Function

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
