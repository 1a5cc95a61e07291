' Lists guia values from tblnuevaentrada, either by date range or by an exact guia, in
' DataGridView1, where the user ticks rows. The ticked guias can be loaded into Grid as item
' details or printed. Printing fills an Excel template through COM interop, 16 items per sheet,
' then exports the workbook to a fixed PDF path and opens that file. Two fields carry state
' between handlers: consu keeps the last detail query and idsel keeps the iddetalles_guia of the
' Grid row last entered, and both are handed to frmCerrarEntrada. The other print routines use the
' same sequence of query, page count, sheet fill and export, with other templates and row layouts.
Imports System.IO
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json
Imports System.Drawing.Imaging
Imports System.Security.Permissions

Public Class frmHistorialEntradas
    Dim conwhere As String = ""
    ''' <summary>
    ''' Full SQL of the last detail query built by cargagrid. tsbModificar passes it on, so it stays
    ''' an empty string until cargagrid has run at least once.
    ''' </summary>
    Dim consu As String = ""
    ''' <summary>
    ''' iddetalles_guia of the Grid row last entered, set by Grid_RowEnter and passed to
    ''' frmCerrarEntrada.
    ''' </summary>
    Dim idsel As String = ""
    ''' <summary>
    ''' Copies the header check box into column 0 of every row of DataGridView1, which is the check
    ''' box column that lfCargarGrid2 puts first. A row whose cell rejects the value is skipped by
    ''' the per-row Try, so the loop always reaches the cursor reset.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Me.Cursor = Cursors.WaitCursor
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            Try

                DataGridView1.Item(0, i).Value = CheckBox1.Checked
            Catch ex As Exception

            End Try

        Next
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns a WHERE clause over NombreUN for the ticked rows, joined with OR and closed by a
    ''' parenthesis, or the literal text Error when nothing is ticked, so callers must test for
    ''' Error before appending it. With ticked names A and O'B the result is " where (NombreUN = 'A'
    ''' or NombreUN = 'O''B' )".
    ''' </summary>
    Private Function getors() As String
        Dim row As Integer = 0
        Try
            ' Moving CurrentCell through every row ends any pending edit of a check box cell, so
            ' the value just clicked is committed before the cells are read below. An exception
            ' here only skips this step.
            For row = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(row).Cells(0)
                DataGridView1.Rows(row).Selected = True
            Next
        Catch ex As Exception

        End Try
        Dim contadoritems As Integer = 0
        '   1° FOR evaliua cuantos elementos estan seleccionados(true) , los agrupa con los conectores =OR con 
        '   en la variable laborsales, laborsales son los elementos del WHERE en la sentencia SQL
        Dim laborsales As String = " where (NombreUN = '"
        Dim valor As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            ' A check box cell that was never set holds Nothing, which converts to False. Column 1
            ' is the first query column because lfCargarGrid2 inserts the check box column ahead
            ' of the bound ones.
            Dim valor2 As Boolean = DataGridView1.Item(0, i).Value
            If (valor2 = True) Then
                valor = 1
                If contadoritems = 0 Then
                    laborsales += Replace(DataGridView1.Item(1, i).Value.ToString, "'", "''") + "'"
                Else
                    laborsales += " or NombreUN = '" + Replace(DataGridView1.Item(1, i).Value.ToString, "'", "''") + "'"
                End If

                contadoritems = contadoritems + 1
            End If
        Next
        '   1° si hay almenos 1 elemento seleccionado retorna el valor de laborsale
        '   2° si no hay elementos seleccionados retorna la palabra 'Error'
        Dim os As String 'orden de servicio
        ' valor becomes 1 on the first ticked row and is never reset, while contadoritems only
        ' decides where " or " must be inserted.
        If valor = 1 Then
            os = laborsales + " )"
        Else
            os = "Error"
        End If
        Return os


    End Function
    ''' <summary>
    ''' Runs the given SQL and binds the resulting table to Grid. The adapter opens and closes the
    ''' connection from pfAbrirConexionEx by itself during Fill. Columns are cleared only after Fill
    ''' succeeds, so on a query error the message is shown and Grid keeps its previous columns and
    ''' data.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String)
        Dim strsql As String
        strsql = consulta

        Dim sqlcnx As SqlConnection

        sqlcnx = pfAbrirConexionEx()

        Dim dadCatalogo As New SqlDataAdapter(strsql, sqlcnx)
        Dim dstCatalogo As New DataSet

        Try
            dadCatalogo.Fill(dstCatalogo, "BienCon")
            ' Clearing first drops the columns generated for the previous result, whose names can
            ' differ from those of the new query.
            Me.Grid.Columns.Clear()
            Me.Grid.DataSource = dstCatalogo.Tables("BienCon")
            dadCatalogo.Dispose()

        Catch exc As Exception
            MessageBox.Show(exc.Message)
            Exit Sub
        Finally
            dadCatalogo.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Same as lfCargarGrid but for DataGridView1, with an unbound check box column added before
    ''' binding. That column lands at index 0 and the first query column at index 1, which is the
    ''' layout every ticked-row loop here reads: Item(0, i) for the tick and Item(1, i) for the
    ''' guia. On error DataSource is left unchanged.
    ''' </summary>
    Public Sub lfCargarGrid2(ByVal consulta As String)
        Dim strsql As String
        strsql = consulta

        Dim sqlcnx As SqlConnection

        sqlcnx = pfAbrirConexionEx()

        Dim dadCatalogo As New SqlDataAdapter(strsql, sqlcnx)
        Dim dstCatalogo As New DataSet

        Try
            dadCatalogo.Fill(dstCatalogo, "BienCon")
            Me.DataGridView1.Columns.Clear()
            Dim column As New DataGridViewCheckBoxColumn
            Me.DataGridView1.Columns.Add(column)
            Me.DataGridView1.DataSource = dstCatalogo.Tables("BienCon")
            dadCatalogo.Dispose()

        Catch exc As Exception
            MessageBox.Show(exc.Message)
            Exit Sub
        Finally
            dadCatalogo.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the detail query over tbldetalles_guia and its lookup tables and appends fol as the
    ''' rest of the statement. The caller must therefore pass a whole WHERE clause that starts with
    ''' a space, such as " where guia = 'G1'". The text is kept in consu before Grid is reloaded.
    ''' The iddetalles_guia column selected here is the one Grid_RowEnter reads.
    ''' </summary>
    Sub cargagrid(ByVal fol As String)
        Dim sql As String = "  select guia,NO_inventario,linea,descripcion,marca,modelo,serie,nombre_condicion,nombre_pasillo,nombre as posicion,tblRefacciones.cantidad,fecha_entrada,cerrado,iddetalles_guia from tbldetalles_guia"
        sql += " inner join tblRefacciones on idrefacciones = idref"
        sql += " inner join tblrelacion on idrelacion = idrel"
        sql += " inner join tblPosiciones on idposiciones = idalmacen"
        sql += " inner join tblPasillos on idpasillos = idpasillo"
        sql += " inner join tblCondiciones on idcondiciones = idcondicion"
        sql += fol
        consu = sql
        lfCargarGrid(sql)
    End Sub
    ''' <summary>
    ''' Loads Grid with the details of every ticked guia in DataGridView1, using a filter of the
    ''' form " where guia = 'A' or guia = 'B'". Quotes inside each value are doubled.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim row As Integer = 0
        Try
            For row = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(row).Cells(0)
                DataGridView1.Rows(row).Selected = True
            Next
        Catch ex As Exception

        End Try
        Dim contadoritems As Integer = 0
        '   1° FOR evaliua cuantos elementos estan seleccionados(true) , los agrupa con los conectores =OR con 
        '   en la variable laborsales, laborsales son los elementos del WHERE en la sentencia SQL
        Dim laborsales As String = " where guia = '"
        Dim valor As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            Dim valor2 As Boolean = DataGridView1.Item(0, i).Value
            If (valor2 = True) Then
                valor = 1
                If contadoritems = 0 Then
                    laborsales += Replace(DataGridView1.Item(1, i).Value.ToString, "'", "''") + "'"
                Else
                    laborsales += " or guia = '" + Replace(DataGridView1.Item(1, i).Value.ToString, "'", "''") + "'"
                End If

                contadoritems = contadoritems + 1
            End If
        Next
        ' With nothing ticked, laborsales still ends in an open quote. It is therefore replaced by
        ' guia = '-1', the same filter the other handlers use to empty Grid.
        If valor = 0 Then
            laborsales = " where guia = '-1'"
        End If
        cargagrid(laborsales)
        ' Shows one less than Grid.RowCount, so 5 counted rows give Total: 4.
        lblTotal.Text = "Total: " + Val(Grid.RowCount - 1).ToString
    End Sub
    ''' <summary>
    ''' Lists distinct guia and Estado pairs whose fecha falls between dti and dtf. CONVERT(DATE,
    ''' ...) drops the time of day from the column, so both ends of the range include the whole day.
    ''' Estado is CERRADA only where finalizado = 1, and any other value, NULL included, gives
    ''' ABIERTA. DISTINCT applies to the whole row, so a guia with both kinds of rows is listed
    ''' twice.
    ''' </summary>
    Private Sub consulta2()
        Me.Cursor = Cursors.WaitCursor
        Dim sql As String = ""
        sql += " select distinct(guia),IIF(finalizado=1,'CERRADA','ABIERTA') as Estado from tblnuevaentrada"
        sql += " WHERE  CONVERT(DATE,fecha) >= " + FechaSQL(dti.Value) + " and CONVERT(DATE,fecha)  <= " + FechaSQL(dtf.Value)
        ' The SQL text is kept in TextBox2, which Button4 makes visible only in its marker-text
        ' branch.
        TextBox2.Text = sql
        Dim column As New DataGridViewCheckBoxColumn
        Me.DataGridView1.Columns.Add(column)


        lfCargarGrid2(sql)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Searches for the single guia typed in TextBox1. It first empties Grid so that details of an
    ''' earlier guia are not left beside the new list.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Try
            cargagrid(" where guia = '-1'")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.WaitCursor
        Dim sql As String = ""
        sql += " select distinct(guia),IIF(finalizado=1,'CERRADA','ABIERTA') as Estado from tblnuevaentrada"
        ' Quotes in the typed text are doubled, so O'1 is sent as 'O''1'.
        sql += " WHERE  guia = '" + Replace(TextBox1.Text, "'", "''") + "'"
        TextBox2.Text = sql
        Dim column As New DataGridViewCheckBoxColumn
        Me.DataGridView1.Columns.Add(column)


        ' lfCargarGrid2 assigns a new DataTable only when its query succeeds, so a changed
        ' DataSource reference means success. The message appears even when no row matched.
        Dim origen As Object = Me.DataGridView1.DataSource
        lfCargarGrid2(sql)
        Me.Cursor = Cursors.Default
        If Me.DataGridView1.DataSource IsNot origen Then
            MessageBox.Show("Consulta realizada con éxito")
        End If

    End Sub

    ''' <summary>
    ''' Shows the default instance of frmCerrarEntrada as an MDI child of frmPrincipalEx and hands
    ''' it idsel and consu. Both stay empty strings until cargagrid has run and a Grid row has been
    ''' entered.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        With frmCerrarEntrada
            .ids = idsel
            .MdiParent = frmPrincipalEx
            .consulta = consu

            .StartPosition = FormStartPosition.Manual

            .Show()
        End With

    End Sub
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prints one guia. It queries the detail rows together with the origin and delivery company
    ''' names, fills the ENTRADAS template through Excel, 16 rows per sheet, then exports with Pdfen
    ''' and opens the PDF. Every sheet takes cells B9, B10, B11 and J4 from the first result row.
    ''' </summary>
    Public Sub imprime(ByVal folio As String)
        Dim sql As String = " SELECT  [iddetalles_guia],[idref],no_inventario,linea,descripcion,marca,modelo,serie,tbldetalles_guia.[cantidad] as cantidad
    ,[cerrado], [identrada], [motivo_entrada], [aviso_entrada],tblrelacion.clave as clave, [Condicion_Entrada], tblnuevaentrada.guia as guia,OR1.nombre_origen,nombre_empresa_entrega,[tblnuevaentrada].fecha as fecha
  From tbldetalles_guia
  inner join tblnuevaentrada on idnuevaentrada = identrada inner join tblRefacciones on idRefacciones= idref inner join tblcondiciones on idcondiciones= idcondicion
   inner join tblposiciones on idposiciones = idalmacen  inner join tblrelacion on idrelacion = idrel  inner join tblorigenes OR1 on OR1.idorigenes = idorigen inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa
  where tblnuevaentrada.guia = '" & Replace(folio, "'", "''") & "' "


        Dim sqlcnx As SqlConnection
        sqlcnx = pfAbrirConexionEx()

        Dim dadTemp As New SqlDataAdapter(sql, sqlcnx)
        Dim dtsTemp As New DataSet

        dadTemp.Fill(dtsTemp, "Bien")

        Dim tblTemp As DataTable
        tblTemp = dtsTemp.Tables(0)


        Dim index As Integer = 0

        ' Pages hold 16 items, and cont is the number of extra sheets: the first i from 0 upward
        ' with i <= val < i + 1. With 20 rows, val = 19/16 = 1.1875, cont = 1, and two sheets are
        ' filled. With no rows val is negative, nothing matches, and cont keeps 0, so one sheet is
        ' still produced.
        Dim val As Double = (tblTemp.Rows.Count - 1) / 16
        Dim cont As Integer
        For i As Integer = 0 To (100)
            If (val >= i And val < i + 1) Then
                cont = i
                Exit For
            End If
        Next i


        Dim xlAPP As New Excel.Application
        Dim xlLIBRO As Excel.Workbook
        Dim XLHOJA As Excel.Worksheet

        ' The registry value read here is replaced two lines below, so the template path is always
        ' c:\ControlActivos\Plantillas\ENTRADAS.xlsx.
        Dim plantilla As String = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
        Dim archivo As String = Path.GetFileNameWithoutExtension("ENTRADAS.xlsx")
        plantilla = "c:\ControlActivos\Plantillas\" + "ENTRADAS.xlsx"
        Try
            archivo = Path.GetFileNameWithoutExtension("ENTRADAS.xlsx")
        Catch ex As Exception
            archivo = Path.GetFileNameWithoutExtension("ENTRADAS.xlsx")
        End Try
        ' The embedded resource named by archivo, which is the file name without .xlsx, is written
        ' over the template path on every call, so changes made to that file on disk do not last
        ' past a print. The Plantillas folder must already exist, because the form's Load only
        ' creates Folios.
        System.IO.File.WriteAllBytes("c:\ControlActivos\Plantillas\" + "ENTRADAS.xlsx", My.Resources.ResourceManager.GetObject(archivo))
        If Not My.Computer.FileSystem.FileExists(plantilla) Then
            lfPlantillaNoEncontrada(False, Me.Text)
            xlAPP.Quit()
            Exit Sub
        End If

        Try
            ' Workbooks.Add with a path opens a new workbook based on that file, so the .xlsx
            ' itself is not modified.
            xlLIBRO = xlAPP.Workbooks.Add(plantilla)
        Catch exc As Exception
            MessageBox.Show("Error archivo Excel: " & exc.Message.ToString)
            xlAPP.Quit()
            Exit Sub
        End Try

        ' Pass i fills sheet i+1. Before it is filled, that sheet is copied to position i+2 while
        ' still blank, so the next pass gets an unfilled template page. The last pass (i = cont)
        ' makes no copy, so with cont = 1 the book ends with sheets 1 and 2 filled.
        For i = 0 To (cont)
            If (i > cont) Then
                Exit Sub
            End If
            If (i + 1 <= cont) Then
                xlLIBRO.Worksheets(i + 1).Copy(After:=xlLIBRO.Worksheets(i + 1))
            End If

            XLHOJA = xlLIBRO.Worksheets(i + 1)

            Try


                XLHOJA.Cells(9, "B").value = tblTemp.Rows(0).Item("guia").ToString.Trim
                XLHOJA.Cells(10, "B").value = tblTemp.Rows(0).Item("nombre_origen").ToString.Trim
                XLHOJA.Cells(11, "B").value = tblTemp.Rows(0).Item("nombre_empresa_entrega").ToString.Trim
                XLHOJA.Cells(4, "J").value = tblTemp.Rows(0).Item("fecha").ToString.Trim
            Catch ex As Exception

            End Try

            ' Item rows, sheet selection and PDF cleanup run only while Grid has rows. Grid holds
            ' the result of the last cargagrid call, not this routine's query.
            If Grid.Rows.Count <> 0 Then
                Dim maxitems As Integer = 0
                maxitems = Grid.Rows.Count
                ' k covers 16 table rows, from 16·i to 16·i+15, and writes each to sheet row k +
                ' 15 − 16·i, which gives rows 15 to 30. For i = 1, k = 16 lands on row 15 and k =
                ' 31 on row 30. Past the table end Rows(k) throws and the Try skips that row,
                ' leaving the template line blank.
                For k = i * 15 + i To i * 15 + 15 + i
                    Try
                        XLHOJA.Cells((k + 15 - i * 15 - i), "A").value = tblTemp.Rows(k).Item("no_inventario").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "B").value = tblTemp.Rows(k).Item("clave").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "C").value = tblTemp.Rows(k).Item("cantidad").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "D").value = tblTemp.Rows(k).Item("Linea").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "E").value = tblTemp.Rows(k).Item("Descripcion").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "F").value = tblTemp.Rows(k).Item("Marca").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "G").value = tblTemp.Rows(k).Item("Modelo").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "H").value = tblTemp.Rows(k).Item("Serie").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "I").value = tblTemp.Rows(k).Item("Condicion_entrada").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "J").value = tblTemp.Rows(k).Item("Motivo_entrada").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "K").value = tblTemp.Rows(k).Item("Cerrado").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "L").value = tblTemp.Rows(k).Item("Aviso_entrada").ToString.Trim

                    Catch ex As Exception
                    End Try
                Next
                ' Selecting the filled sheet and making Excel visible shows the user the workbook
                ' as it is built.
                XLHOJA = xlLIBRO.Worksheets(i + 1)
                XLHOJA.Select()
                xlAPP.Visible = True

                Try

                    ' The old PDF is removed before export. Pdfen swallows export errors, so after
                    ' a failed export no file exists, Process.Start fails and the error message is
                    ' shown instead of an old copy. If the delete fails, the workbook is closed
                    ' unsaved and the routine ends.
                    Dim pdff As String = "C:\ControlActivos\Folios\entradas.pdf"
                    If System.IO.File.Exists(pdff) = True Then
                        System.IO.File.Delete(pdff)
                    End If
                Catch ex As Exception
                    xlLIBRO.Close(False)
                    xlAPP.Quit()
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
            End If
        Next i

        Try
            ' Pdfen exports every sheet to entradas.pdf and closes the book. xlAPP.Quit then ends
            ' Excel after the viewer has been started.
            Pdfen(xlLIBRO, "Entrada", "0")
            System.Diagnostics.Process.Start("C:\ControlActivos\Folios\entradas.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try
        xlAPP.Quit()
    End Sub
    ''' <summary>
    ''' Uses the same 16-line layout as imprime on the LABOM template, and item values also come
    ''' from the query result.
    ''' </summary>
    Public Sub imprimefolioentrada(ByVal folio As String)
        Dim sql As String = " SELECT  [iddetalles_guia],[idref],no_inventario,linea,descripcion,marca,modelo,serie,tbldetalles_guia.[cantidad] as cantidad
    ,[cerrado], [identrada], [motivo_entrada], [aviso_entrada], [Condicion_Entrada], tblnuevaentrada.guia,OR1.nombre_origen,nombre_empresa_entrega,tblrelacion.clave as clave
  From tbldetalles_guia
  inner join tblnuevaentrada on idnuevaentrada = identrada inner join tblRefacciones on idRefacciones= idref inner join tblcondiciones on idcondiciones= idcondicion
   inner join tblposiciones on idposiciones = idalmacen  inner join tblrelacion on idrelacion = idrel  inner join tblorigenes OR1 on OR1.idorigenes = idorigen inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa
  where tblnuevaentrada.guia = '" & Replace(folio, "'", "''") & "' "

        Dim querycmd As New SqlCommand

        Dim sqlcnx As SqlConnection

        sqlcnx = pfAbrirConexionEx()
        sqlcnx.Open()

        querycmd.Connection = sqlcnx
        querycmd.CommandType = CommandType.Text

        Dim tblTEMP As DataTable
        ' The connection is opened explicitly before pfExecQuerySelect runs the query. An error
        ' here reaches the caller.
        tblTEMP = pfExecQuerySelect(sql, sqlcnx).Tables(0)

        Dim numero As String = ""
        Try
            ' In this select list index 10 is identrada, so numero becomes MANTO- followed by that
            ' id. With no rows, Rows(0) throws and numero stays empty.
            numero = tblTEMP.Rows(0).Item(10).ToString.Trim
            numero = "MANTO-" & numero
        Catch ex As Exception
        End Try
        Dim sucursal As String = ""
        Try
            sucursal = tblTEMP.Rows(0).Item(8).ToString.Trim
        Catch ex As Exception
        End Try
        Dim maxitems As Integer = 9
        maxitems = 16
        Dim index As Integer = 0

        ' Same page count as imprime with maxitems = 16. For example, 33 rows give val = 2 and
        ' cont = 2, so three sheets are produced.
        Dim val As Double = (tblTEMP.Rows.Count - 1) / maxitems
        Dim cont As Integer
        For i As Integer = 0 To (100)
            If (val >= i And val < i + 1) Then
                cont = i
                Exit For
            End If
        Next i


        Dim xlAPP As New Excel.Application
        Dim xlLIBRO As Excel.Workbook
        Dim XLHOJA As Excel.Worksheet

        ' As in imprime, the setting is overwritten, here with the LABOM path, and the embedded
        ' LABOM resource is written to that path before it is opened.
        Dim plantilla As String = GetSetting("ControldeActivos", "General", "PMANTOS", "")
        Dim archivo As String = Path.GetFileNameWithoutExtension("LABOM.xlsx")
        plantilla = "c:\ControlActivos\Plantillas\" + "LABOM.xlsx"
        Try
            archivo = Path.GetFileNameWithoutExtension("LABOM.xlsx")
        Catch ex As Exception
            archivo = Path.GetFileNameWithoutExtension("LABOM.xlsx")
        End Try

        System.IO.File.WriteAllBytes("c:\ControlActivos\Plantillas\" + "LABOM.xlsx", My.Resources.ResourceManager.GetObject(archivo))

        If Not My.Computer.FileSystem.FileExists(plantilla) Then
            lfPlantillaNoEncontrada(False, Me.Text)
            xlAPP.Quit()
            Exit Sub
        End If
        xlLIBRO = xlAPP.Workbooks.Add(plantilla)

        For i = 0 To (cont)
            If (i > cont) Then
                Exit Sub
            End If
            If (i + 1 <= cont) Then
                xlLIBRO.Worksheets(i + 1).Copy(After:=xlLIBRO.Worksheets(i + 1))
            End If

            XLHOJA = xlLIBRO.Worksheets(i + 1)

            If Grid.Rows.Count <> 0 Then
                Dim filas As Integer = 0
                filas = Grid.Rows.Count
                For k = i * 15 + i To i * 15 + 15 + i
                    Try
                        XLHOJA.Cells((k + 15 - i * 15 - i), "A").value = tblTEMP.Rows(k).Item("no_inventario").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "B").value = tblTEMP.Rows(k).Item("clave").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "C").value = tblTEMP.Rows(k).Item("cantidad").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "D").value = tblTEMP.Rows(k).Item("Linea").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "E").value = tblTEMP.Rows(k).Item("Descripcion").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "F").value = tblTEMP.Rows(k).Item("Marca").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "G").value = tblTEMP.Rows(k).Item("Modelo").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "H").value = tblTEMP.Rows(k).Item("Serie").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "I").value = tblTEMP.Rows(k).Item("Condicion_entrada").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "J").value = tblTEMP.Rows(k).Item("Motivo_entrada").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "K").value = tblTEMP.Rows(k).Item("Cerrado").ToString.Trim
                        XLHOJA.Cells((k + 15 - i * 15 - i), "L").value = tblTEMP.Rows(k).Item("Aviso_entrada").ToString.Trim

                    Catch ex As Exception
                    End Try
                Next
                XLHOJA = xlLIBRO.Worksheets(i + 1)
                XLHOJA.Select()
                xlAPP.Visible = True

                Try

                    Dim pdff As String = "C:\ControlActivos\Folios\entradas.pdf"
                    If System.IO.File.Exists(pdff) = True Then
                        System.IO.File.Delete(pdff)
                    End If
                Catch ex As Exception
                End Try
            End If
        Next i
        ' The export goes to the same entradas.pdf path as imprime, so running either routine
        ' replaces the other's file.
        Try
            Pdfen(xlLIBRO, "Entrada", "0")
            System.Diagnostics.Process.Start("C:\ControlActivos\Folios\entradas.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try
    End Sub
    ''' <summary>
    ''' Reprints one Folio on the template named by the PlantillaSalidas setting. The asset query
    ''' runs over tblBien and again over tblBienBaja. The header comes from the first row and from a
    ''' tblFuncionarios lookup. Items go 10 per sheet into one workbook, which is exported as
    ''' Folios-&lt;folio&gt;_0.pdf.
    ''' </summary>
    Public Sub reimpreime2(ByVal folio As String)
        Dim sql As String = ""
        sql += " SELECT "
        sql += " Folio"
        sql += " ,[bieC_Serie] AS Serie"
        sql += " ,[bieF_Tag] as TAG"
        sql += " ,[NombreDescripcion]"
        sql += " ,[NombreModelo]"
        sql += " ,[NombreMarca]"
        sql += " ,[bieF_OrdenCompra]"
        sql += " ,UNS.NombreUN as Unidad_Negocio_Salida"
        sql += " ,UNE.NombreUN as Unidad_Negocio_Entrada"
        sql += " ,funNombre_Usuario as Usuario_Responsable"
        sql += " ,funPuesto as Puesto_Responsable"
        sql += " ,funExtension as Extension_Responsable"
        sql += " ,entrega as Entregar_A"
        sql += " ,feReg as fecha_Registro"
        sql += " ,fePermisoProv as fecha_PermisoProveedor"
        sql += " ,TipoSalida"
        sql += " FROM [tblBien]"
        sql += " INNER JOIN tblTipoActivo"
        sql += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sql += " INNER JOIN tblClaseActivo"
        sql += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sql += " INNER JOIN tblArea"
        sql += " on tblBien.bieF_Area = tblArea.idArea"
        sql += " INNER JOIN tblPiso"
        sql += " on tblBien.bieF_Piso = tblPiso.idPiso"
        sql += " INNER JOIN tblEdificio"
        sql += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sql += " INNER JOIN tblUbicacion"
        sql += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sql += " INNER JOIN tblRegion"
        sql += " on tblUbicacion.idRegion = tblRegion.idRegion"
        sql += " INNER JOIN tblCentroCostos"
        sql += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sql += " INNER JOIN tblUnidadNegocio"
        sql += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sql += " INNER JOIN tblEmpresa"
        sql += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sql += " INNER JOIN tblEstacion"
        sql += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sql += " INNER JOIN tblDescripcion"
        sql += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sql += " INNER JOIN tblModelo"
        sql += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sql += " INNER JOIN tblMarca"
        sql += " on tblMarca.idMarca = tblBien.bieF_Marca"
        sql += " INNER JOIN tblTipoPropiedad"
        sql += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sql += " INNER JOIN tblES"
        sql += " on tblBien.bieIdBien = tblES.idBien"
        sql += " INNER JOIN tblFuncionarios"
        sql += " on tblFuncionarios.funid = tblES.idResponsable"
        sql += " INNER JOIN tblUnidadNegocio as UNS"
        sql += " on UNS.idUnidadNegocio = tblES.idUNS"
        sql += " INNER JOIN tblUnidadNegocio as UNE"
        sql += " on UNE.idUnidadNegocio = tblES.idUNE"
        sql += " INNER JOIN tblTipoSalida "
        sql += " on tblTipoSalida.idTipoSalida = tblES.idTipoSalida"
        sql += " where Folio  = '" & Replace(folio, "'", "''") & "'"
        Dim sqlII As String = ""
        ' String.Replace renames every occurrence of tblBien, in the FROM clause and in each
        ' qualified column, so the second SELECT reads the same columns with the same Folio filter
        ' from tblBienBaja. UNION ALL keeps the rows of both tables without removing duplicates.
        sqlII = sql.Replace("tblBien", "tblBienBaja")
        sql += " union all " & sqlII

        Dim querycmd As New SqlCommand

        Dim sqlcnx As SqlConnection

        sqlcnx = pfAbrirConexionEx()
        sqlcnx.Open()

        querycmd.Connection = sqlcnx
        querycmd.CommandType = CommandType.Text

        Dim tblTEMP As DataTable
        tblTEMP = pfExecQuerySelect(sql, sqlcnx).Tables(0)

        Dim consulta As DataTable
        Try
            ' Item 12 is Entregar_A in this select list, and its text is looked up as
            ' funNombre_Usuario. With no asset rows, Rows(0) throws and the routine stops with a
            ' message before Excel is started.
            consulta = pfExecQuerySelect("Select * from tblFuncionarios where funNombre_Usuario = '" & Replace(tblTEMP.Rows(0).Item(12).ToString.Trim, "'", "''") & "'", sqlcnx).Tables(0)
        Catch ex As Exception
            MessageBox.Show("Error al obtener tag, consulte administrador de sistema " + ex.ToString)

            Exit Sub

        End Try

        Dim index As Integer = 0

        ' Ten rows per sheet. For example, 25 rows give val = 2.4 and cont = 2, so three sheets
        ' are produced and the last holds rows 20 to 24.
        Dim val As Double = (tblTEMP.Rows.Count - 1) / 10
        Dim cont As Integer
        For i As Integer = 0 To (100)
            If (val >= i And val < i + 1) Then
                cont = i
                Exit For
            End If
        Next i
        Dim xlAPP As New Excel.Application
        Dim xlLIBRO As Excel.Workbook
        Dim XLHOJA As Excel.Worksheet

        ' Here the path is used straight from the setting and no embedded copy is written, so the
        ' setting must name an existing file.
        Dim plantilla As String = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
        If Not My.Computer.FileSystem.FileExists(plantilla) Then
            lfPlantillaNoEncontrada(False, Me.Text)
            xlAPP.Quit()
            Exit Sub
        End If
        xlLIBRO = xlAPP.Workbooks.Add(plantilla)
        For i = 0 To (cont)

            If (i > cont) Then
                Exit Sub
            End If
            If (i + 1 <= cont) Then
                xlLIBRO.Worksheets(i + 1).Copy(After:=xlLIBRO.Worksheets(i + 1))
            End If
            XLHOJA = xlLIBRO.Worksheets(i + 1)

            Try

                ' AX6 and AZ6 get the page number and the page total, for example 2 and 3 on the
                ' second of three sheets.
                XLHOJA.Cells(6, "AX").value = (i + 1).ToString
                XLHOJA.Cells(6, "AZ").value = (cont + 1).ToString

            Catch ex As Exception

            End Try
            If tblTEMP.Rows.Count <> 0 Then
                Try
                    ' Header fields by position in the select list are 0 Folio, 9
                    ' Usuario_Responsable (written twice), 10 Puesto_Responsable and 11
                    ' Extension_Responsable. If one assignment fails, the rest of its Try block is
                    ' skipped.
                    XLHOJA.Cells(1, "AZ").value = tblTEMP.Rows(0).Item(0).ToString.Trim
                    XLHOJA.Cells(10, "D").value = tblTEMP.Rows(0).Item(9).ToString.Trim
                    XLHOJA.Cells(288, "C").value = tblTEMP.Rows(0).Item(9).ToString.Trim

                    XLHOJA.Cells(11, "D").value = tblTEMP.Rows(0).Item(10).ToString.Trim

                    XLHOJA.Cells(12, "Q").value = tblTEMP.Rows(0).Item(11).ToString.Trim
                Catch ex As Exception
                End Try
                Try
                    ' Values from the tblFuncionarios row use its column positions 2, 3, 4 and 8.
                    ' If no user matched, Rows(0) throws after AG18 already holds TipoSalida, and
                    ' the Catch writes the Entregar_A text into AC10 and AO296 instead.
                    XLHOJA.Cells(18, "AG").value = tblTEMP.Rows(0).Item(15).ToString.Trim
                    XLHOJA.Cells(10, "AC").value = consulta.Rows(0)(2).ToString.Trim
                    XLHOJA.Cells(11, "AC").value = consulta.Rows(0)(3).ToString.Trim
                    XLHOJA.Cells(296, "AO").value = consulta.Rows(0)(2).ToString.Trim
                    XLHOJA.Cells(12, "AS").value = consulta.Rows(0)(4).ToString.Trim

                    XLHOJA.Cells(10, "AS").value = consulta.Rows(0)(8).ToString.Trim
                Catch ex As Exception
                    XLHOJA.Cells(10, "AC").value = tblTEMP.Rows(0).Item(12).ToString.Trim
                    XLHOJA.Cells(296, "AO").value = tblTEMP.Rows(0).Item(12).ToString.Trim
                End Try
                Try
                    ' Items 7 and 8 are Unidad_Negocio_Salida and Unidad_Negocio_Entrada.
                    XLHOJA.Cells(12, "D").value = tblTEMP.Rows(0).Item(7).ToString.Trim
                    XLHOJA.Cells(12, "AC").value = tblTEMP.Rows(0).Item(8).ToString.Trim
                Catch ex As Exception

                End Try
                Try
                    XLHOJA.Cells(5, "AV").value = tblTEMP.Rows(0).Item(13).ToString.Trim
                    XLHOJA.Cells(18, "T").value = tblTEMP.Rows(0).Item(13).ToString.Trim
                    ' Item 13 is fecha_Registro, written twice, and item 14 is
                    ' fecha_PermisoProveedor. A permit date whose text contains 1900 is printed as
                    ' N/A, and any other date as its ToString text.
                    Dim xfecha As String = tblTEMP.Rows(0).Item(14).ToString.Trim
                    If xfecha.Contains("1900") Then
                        xfecha = "N/A"
                    End If
                    XLHOJA.Cells(18, "X").value = xfecha
                Catch ex As Exception

                End Try

                Dim maxitems As Integer = 0
                maxitems = tblTEMP.Rows.Count
                ' j covers 10 rows, from 10·i to 10·i+9, and writes each to sheet row j + 22 −
                ' 10·i, which gives rows 22 to 31. For i = 2, j = 20 lands on row 22. Past the
                ' table end the Try skips the row.
                For j = i * 9 + i To i * 9 + 9 + i
                    sql += " TipoSalida"
                    sql += "0 ,Folio"
                    sql += "1 ,[bieC_Serie] AS Serie"
                    sql += "2 ,[bieF_Tag] as TAG"
                    sql += "3 ,[NombreDescripcion]"
                    sql += "4 ,[NombreModelo]"
                    sql += "5 ,[NombreMarca]"
                    sql += "6 ,[bieF_OrdenCompra]"
                    sql += "7 ,UNS.NombreUN as Unidad_Negocio_Salida"
                    sql += "8 ,UNE.NombreUN as Unidad_Negocio_Entrada"
                    sql += "9 ,funNombre_Usuario as Usuario_Responsable"
                    sql += "10 ,funPuesto as Puesto_Responsable"
                    sql += "11 ,funExtension as Extension_Responsable"
                    sql += "12 ,entrega as Entregar_A"
                    sql += "13 ,feReg as fecha_Registro"
                    sql += "14 ,fePermisoProv as fecha_PermisoProveedor"
                    Try

                        ' Item columns by position: 2 TAG goes to C, 3 NombreDescripcion to G, 5
                        ' NombreMarca to V, 4 NombreModelo to AA, 1 Serie to AD and 6
                        ' bieF_OrdenCompra to AT.
                        XLHOJA.Cells((j + 22 - i * 9 - i), "C").value = tblTEMP.Rows(j).Item(2).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "G").value = tblTEMP.Rows(j).Item(3).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "V").value = tblTEMP.Rows(j).Item(5).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "AA").value = tblTEMP.Rows(j).Item(4).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "AD").value = tblTEMP.Rows(j).Item(1).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "AT").value = tblTEMP.Rows(j).Item(6).ToString.Trim

                    Catch ex As Exception


                    End Try
                Next
                XLHOJA = xlLIBRO.Worksheets(i + 1)
                XLHOJA.Select()
                xlAPP.Visible = True
                Try

                    ' Each pass deletes the PDF named with its own page index, but Pdf below
                    ' writes only the _0 name, for the whole workbook.
                    Dim pdff As String = "C:\ControlActivos\Folios\Folios-" & folio & "_" & i.ToString & ".pdf"
                    If System.IO.File.Exists(pdff) = True Then
                        System.IO.File.Delete(pdff)
                    End If
                Catch ex As Exception
                End Try
            End If

        Next i

        Try
            ' Pdf exports every sheet into Folios-<folio>_0.pdf and closes the book, and that same
            ' file name is then opened.
            Pdf(xlLIBRO, folio, "0")
            System.Diagnostics.Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_" & "0" & ".pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try
    End Sub
    ''' <summary>
    ''' Same query as reimpreime2 but over tblBien only, without the tblFuncionarios lookup. Each
    ''' page gets its own Excel instance and workbook from the template, filled on sheet 1, exported
    ''' to Folios-&lt;folio&gt;_&lt;i&gt;.pdf and opened. A folio with 25 rows therefore opens three
    ''' PDFs.
    ''' </summary>
    Private Sub reimpreime(ByVal folio As String)
        Dim sql As String = ""
        sql += " SELECT "
        sql += " Folio"
        sql += " ,[bieC_Serie] AS Serie"
        sql += " ,[bieF_Tag] as TAG"
        sql += " ,[NombreDescripcion]"
        sql += " ,[NombreModelo]"
        sql += " ,[NombreMarca]"
        sql += " ,[bieF_OrdenCompra]"
        sql += " ,UNS.NombreUN as Unidad_Negocio_Salida"
        sql += " ,UNE.NombreUN as Unidad_Negocio_Entrada"
        sql += " ,funNombre_Usuario as Usuario_Responsable"
        sql += " ,funPuesto as Puesto_Responsable"
        sql += " ,funExtension as Extension_Responsable"
        sql += " ,entrega as Entregar_A"
        sql += " ,feReg as fecha_Registro"
        sql += " ,fePermisoProv as fecha_PermisoProveedor"
        sql += " ,TipoSalida"
        sql += " FROM [tblBien]"
        sql += " INNER JOIN tblTipoActivo"
        sql += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sql += " INNER JOIN tblClaseActivo"
        sql += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sql += " INNER JOIN tblArea"
        sql += " on tblBien.bieF_Area = tblArea.idArea"
        sql += " INNER JOIN tblPiso"
        sql += " on tblBien.bieF_Piso = tblPiso.idPiso"
        sql += " INNER JOIN tblEdificio"
        sql += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sql += " INNER JOIN tblUbicacion"
        sql += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sql += " INNER JOIN tblRegion"
        sql += " on tblUbicacion.idRegion = tblRegion.idRegion"
        sql += " INNER JOIN tblCentroCostos"
        sql += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sql += " INNER JOIN tblUnidadNegocio"
        sql += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sql += " INNER JOIN tblEmpresa"
        sql += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sql += " INNER JOIN tblEstacion"
        sql += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sql += " INNER JOIN tblDescripcion"
        sql += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sql += " INNER JOIN tblModelo"
        sql += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sql += " INNER JOIN tblMarca"
        sql += " on tblMarca.idMarca = tblBien.bieF_Marca"
        sql += " INNER JOIN tblTipoPropiedad"
        sql += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sql += " INNER JOIN tblES"
        sql += " on tblBien.bieIdBien = tblES.idBien"
        sql += " INNER JOIN tblFuncionarios"
        sql += " on tblFuncionarios.funid = tblES.idResponsable"
        sql += " INNER JOIN tblUnidadNegocio as UNS"
        sql += " on UNS.idUnidadNegocio = tblES.idUNS"
        sql += " INNER JOIN tblUnidadNegocio as UNE"
        sql += " on UNE.idUnidadNegocio = tblES.idUNE"
        sql += " INNER JOIN tblTipoSalida "
        sql += " on tblTipoSalida.idTipoSalida = tblES.idTipoSalida"
        sql += " where Folio  = '" & Replace(folio, "'", "''") & "'"

        Dim querycmd As New SqlCommand

        Dim sqlcnx As SqlConnection

        sqlcnx = pfAbrirConexionEx()
        sqlcnx.Open()

        querycmd.Connection = sqlcnx
        querycmd.CommandType = CommandType.Text

        Dim tblTemp As DataTable
        tblTemp = pfExecQuerySelect(sql, sqlcnx).Tables(0)

        Dim index As Integer = 0

        Dim val As Double = (tblTemp.Rows.Count - 1) / 10
        Dim cont As Integer
        For i As Integer = 0 To (100)
            ' A whole-number ratio (11, 21... rows) opens the next sheet, so its last row is printed.
            If (val >= i And val < i + 1) Then
                cont = i
                Exit For
            End If
        Next i
        For i = 0 To (cont)
            If (i > cont) Then
                Exit For
            End If
            Dim xlAPP As New Excel.Application
            Dim xlLIBRO As Excel.Workbook
            Dim XLHOJA As Excel.Worksheet

            Dim plantilla As String = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
            If Not My.Computer.FileSystem.FileExists(plantilla) Then
                lfPlantillaNoEncontrada(False, Me.Text)
                xlAPP.Quit()
                Exit Sub
            End If
            ' Every page starts from a fresh template workbook, so the header is written again on
            ' each one.
            xlLIBRO = xlAPP.Workbooks.Add(plantilla)
            XLHOJA = xlLIBRO.Worksheets(1)
            Try
                XLHOJA.Cells(6, "AX").value = (i + 1).ToString
                XLHOJA.Cells(6, "AZ").value = (cont + 1).ToString
            Catch ex As Exception
            End Try
            If tblTemp.Rows.Count <> 0 Then
                Try
                    XLHOJA.Cells(1, "AZ").value = tblTemp.Rows(0).Item(0).ToString.Trim

                    XLHOJA.Cells(10, "D").value = tblTemp.Rows(0).Item(9).ToString.Trim
                    XLHOJA.Cells(288, "C").value = tblTemp.Rows(0).Item(9).ToString.Trim

                    XLHOJA.Cells(11, "D").value = tblTemp.Rows(0).Item(10).ToString.Trim

                    XLHOJA.Cells(12, "Q").value = tblTemp.Rows(0).Item(11).ToString.Trim
                Catch ex As Exception

                End Try
                Try
                    ' Here AC10 and AO296 take Entregar_A (item 12), and both dates are written as
                    ' plain text without the 1900 check.
                    XLHOJA.Cells(10, "AC").value = tblTemp.Rows(0).Item(12).ToString.Trim
                    XLHOJA.Cells(296, "AO").value = tblTemp.Rows(0).Item(12).ToString.Trim
                    XLHOJA.Cells(18, "AG").value = tblTemp.Rows(0).Item(15).ToString.Trim
                Catch ex As Exception
                End Try
                Try
                    XLHOJA.Cells(5, "AV").value = tblTemp.Rows(0).Item(13).ToString.Trim
                    XLHOJA.Cells(18, "T").value = tblTemp.Rows(0).Item(13).ToString.Trim
                    XLHOJA.Cells(18, "X").value = tblTemp.Rows(0).Item(14).ToString.Trim
                Catch ex As Exception

                End Try

                Dim maxitems As Integer = 0
                maxitems = tblTemp.Rows.Count
                ' Same 10-row window as reimpreime2. It always writes rows 22 to 31 of sheet 1,
                ' because each page has a workbook of its own.
                For j = i * 9 + i To i * 9 + 9 + i
                    sql += " TipoSalida"
                    sql += "0 ,Folio"
                    sql += "1 ,[bieC_Serie] AS Serie"
                    sql += "2 ,[bieF_Tag] as TAG"
                    sql += "3 ,[NombreDescripcion]"
                    sql += "4 ,[NombreModelo]"
                    sql += "5 ,[NombreMarca]"
                    sql += "6 ,[bieF_OrdenCompra]"
                    sql += "7 ,UNS.NombreUN as Unidad_Negocio_Salida"
                    sql += "8 ,UNE.NombreUN as Unidad_Negocio_Entrada"
                    sql += "9 ,funNombre_Usuario as Usuario_Responsable"
                    sql += "10 ,funPuesto as Puesto_Responsable"
                    sql += "11 ,funExtension as Extension_Responsable"
                    sql += "12 ,entrega as Entregar_A"
                    sql += "13 ,feReg as fecha_Registro"
                    sql += "14 ,fePermisoProv as fecha_PermisoProveedor"
                    Try
                        XLHOJA.Cells((j + 22 - i * 9 - i), "C").value = tblTemp.Rows(j).Item(2).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "G").value = tblTemp.Rows(j).Item(3).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "V").value = tblTemp.Rows(j).Item(5).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "AA").value = tblTemp.Rows(j).Item(4).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "AD").value = tblTemp.Rows(j).Item(1).ToString.Trim
                        XLHOJA.Cells((j + 22 - i * 9 - i), "AT").value = tblTemp.Rows(j).Item(6).ToString.Trim
                    Catch ex As Exception


                    End Try
                Next
                XLHOJA = xlLIBRO.Worksheets(1)
                XLHOJA.Select()
                xlAPP.Visible = True
                Try

                    Dim pdff As String = "C:\ControlActivos\Folios\Folios-" & folio & "_" & i.ToString & ".pdf"
                    If System.IO.File.Exists(pdff) = True Then
                        System.IO.File.Delete(pdff)
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Pdf closes the workbook after export. The references are then dropped, and
                    ' the next page creates a new Excel application.
                    Pdf(xlLIBRO, folio, i)
                    System.Diagnostics.Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_" & i.ToString & ".pdf")
                Catch ex As Exception
                    MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
                End Try
                XLHOJA = Nothing
                xlLIBRO = Nothing
                xlAPP = Nothing
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Prints every ticked guia with imprime, one Excel run and one PDF per guia. All of them
    ''' export to the same entradas.pdf, so each file is opened right after its own export and then
    ''' replaced by the next one. The value passed is column 1 of the row, not the where text first
    ''' stored in laborsales.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim row As Integer = 0
        Me.Cursor = Cursors.WaitCursor

        Try
            For row = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(row).Cells(0)
                DataGridView1.Rows(row).Selected = True
            Next
        Catch ex As Exception

        End Try
        Dim laborsales As String = " where Folio = '"
        For i = 0 To DataGridView1.Rows.Count - 1
            Dim valor2 As Boolean = DataGridView1.Item(0, i).Value
            If (valor2 = True) Then

                laborsales = DataGridView1.Item(1, i).Value.ToString
                imprime(laborsales)


            End If
        Next

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Exports the whole workbook as a standard-quality PDF to the fixed entradas.pdf path and
    ''' always closes it without saving. In ExportAsFixedFormat's argument order, the two True
    ''' values include document properties and ignore the template's print areas, and the final
    ''' False keeps Excel from opening the PDF. Errors are swallowed, so callers see a failed export
    ''' only when opening the file fails.
    ''' </summary>
    Public Sub Pdfen(ByVal xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal folio As String, ByVal j As Integer)
        Dim path As String = "C:\ControlActivos\Folios\entradas.pdf"
        Dim typefile As Microsoft.Office.Interop.Excel.XlFixedFormatType = Excel.XlFixedFormatType.xlTypePDF
        Dim quality As Microsoft.Office.Interop.Excel.XlFixedFormatQuality = Excel.XlFixedFormatQuality.xlQualityStandard
        Dim except As Boolean = False
        Dim imprime As Boolean = True
        Dim behave As Boolean = True
        Dim imprd As Object = Type.Missing
        Dim imprdp As Object = Type.Missing

        Try

            If Not (xlBook Is Nothing) Then
                xlBook.ExportAsFixedFormat(typefile, path, quality, imprime, behave, imprd, imprdp, except)
            End If

        Catch ex As Exception

        Finally
            If Not (xlBook Is Nothing) Then
                xlBook.Close(False)
            End If

            ' Two collect-and-wait passes let the finalizers of released interop wrappers run and
            ' then collect what those finalizers freed, so the COM references to Excel are
            ' released sooner.
            GC.Collect() 'Limpiando la memoria utilizada
            GC.WaitForPendingFinalizers() 'Limpiando la memoria utilizada
            GC.Collect() 'Limpiando la memoria utilizada
            GC.WaitForPendingFinalizers() 'Limpiando la memoria utilizada
        End Try
    End Sub
    ''' <summary>
    ''' Same export as Pdfen but to Folios-&lt;folio&gt;_&lt;j&gt;.pdf. With folio F1 and j = 2 the
    ''' file is C:\ControlActivos\Folios\Folios-F1_2.pdf, and the folio text goes into the name as
    ''' given.
    ''' </summary>
    Public Sub Pdf(ByVal xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal folio As String, ByVal j As Integer)
        Dim path As String = "C:\ControlActivos\Folios\Folios-" & folio & "_" & j.ToString & ".pdf"
        Dim typefile As Microsoft.Office.Interop.Excel.XlFixedFormatType = Excel.XlFixedFormatType.xlTypePDF
        Dim quality As Microsoft.Office.Interop.Excel.XlFixedFormatQuality = Excel.XlFixedFormatQuality.xlQualityStandard
        Dim except As Boolean = False
        Dim imprime As Boolean = True
        Dim behave As Boolean = True
        Dim imprd As Object = Type.Missing
        Dim imprdp As Object = Type.Missing

        Try

            If Not (xlBook Is Nothing) Then
                xlBook.ExportAsFixedFormat(typefile, path, quality, imprime, behave, imprd, imprdp, except)
            End If

        Catch ex As Exception

        Finally
            If Not (xlBook Is Nothing) Then
                xlBook.Close(False)
            End If

            GC.Collect() 'Limpiando la memoria utilizada
            GC.WaitForPendingFinalizers() 'Limpiando la memoria utilizada
            GC.Collect() 'Limpiando la memoria utilizada
            GC.WaitForPendingFinalizers() 'Limpiando la memoria utilizada
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name, the parameter folio is a complete SQL statement. It is run and the
    ''' Deshabilita column of its first row is read into a local variable. Any failure, including an
    ''' empty result or a missing column, ends the call without a message.
    ''' </summary>
    Public Sub cargaimpresion(ByVal folio As String)
        Dim strsql As String
        strsql = folio

        Dim sqlcnx As SqlConnection

        sqlcnx = pfAbrirConexionEx()

        Dim dadCatalogo As New SqlDataAdapter(strsql, sqlcnx)
        Dim dstCatalogo As New DataSet

        Try
            dadCatalogo.Fill(dstCatalogo, "TipoSal")
            Dim deshabilitacbx As String = dstCatalogo.Tables(0).Rows(0).Item("Deshabilita").ToString


        Catch exc As Exception
            Exit Sub
        Finally
            dadCatalogo.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Creates the Folios folder that every PDF export here writes into. If creation fails, the
    ''' error is ignored and the later exports fail when they run.
    ''' </summary>
    Private Sub frmHistorialEntradas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            If Not Directory.Exists("C:\ControlActivos\Folios") Then
                Directory.CreateDirectory("C:\ControlActivos\Folios")
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Empties Grid and unticks CheckBox1, whose handler then unticks every current row. It then
    ''' reloads DataGridView1 for the date range. When TextBox1 contains the marker text, it only
    ''' shows TextBox2 with the last SQL built, and no query runs.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Try
            cargagrid(" where guia = '-1'")
        Catch ex As Exception

        End Try
        Me.CheckBox1.Checked = False
        If Me.TextBox1.Text.Contains("DEBUG_CODE_PLACEHOLDER") Then
            Me.TextBox2.Visible = True
        Else
            consulta2()

        End If


    End Sub

    ''' <summary>
    ''' Keeps the iddetalles_guia of the row being entered for tsbModificar. The column exists only
    ''' after cargagrid has bound Grid, and its value is converted to String implicitly.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        idsel = Grid.Rows(e.RowIndex).Cells("iddetalles_guia").Value
    End Sub
End Class
