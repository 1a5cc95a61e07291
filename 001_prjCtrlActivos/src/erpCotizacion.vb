Imports System.IO
Imports prjCtrlActivos.mdlFunciones
Imports System.Data.SqlClient

''' <summary>
''' Quotation form: the user picks a client, project and contact, and other forms add item rows to
''' Grid through agregar. tsbNuevo saves every row under one new folio and then calls imprimecot,
''' which fills an Excel template and opens the resulting PDF.
''' </summary>
Public Class erpCotizacion

    ''' <summary>
    ''' Gives the grid alternating white and AliceBlue rows, then fills the client list so the rest
    ''' of the form's cascade can start from a client choice.
    ''' </summary>
    Private Sub erpCotizacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With

        cargar()
    End Sub

    Sub cargar()
        ' Binds txtclientes with idclientes as the value and the trade name as the display text;
        ' changing the selection raises txtclientes_SelectedValueChanged.
        lfCargarCatalogoIDConsulta(txtclientes, "idclientes", "dato", "select idclientes,Nombre_Comercial as dato from tbl_clientes")
    End Sub

    Private Sub txtclientes_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtclientes.SelectedValueChanged
        Try
            ' The projects, client details and contacts are reloaded only when the selected
            ' value's text has no period; otherwise the handler leaves everything as it was.
            If Not txtclientes.SelectedValue.ToString.Contains(".") Then
                lfCargarCatalogoIDConsulta(txtproyectos, "idproyectos", "dato", "select idproyectos,Nombre as dato from tbl_proyectos where idcliente=" + txtclientes.SelectedValue.ToString)
                Try
                    ListBox1.Items.Clear()
                    ' getdatos returns the three columns as one string joined by "@". If fewer
                    ' than three parts come back, the indexing throws and the empty Catch leaves
                    ' ListBox1 holding only the lines added before the failure.
                    Dim dato() As String = getdatos("select nombre,Razon,RFC from tbl_clientes where idclientes=" + txtclientes.SelectedValue.ToString, 3).Split("@"c)
                    ListBox1.Items.Add("Nombre: " + dato(0))
                    ListBox1.Items.Add("Razón: " + dato(1))
                    ListBox1.Items.Add("RFC: " + dato(2))
                Catch ex As Exception

                End Try

                ' The contact list has its own Try, so a failure while showing client details does
                ' not stop the contacts from loading. The outer Catch also silently absorbs a
                ' Nothing SelectedValue.
                Try
                    lfCargarCatalogoIDConsulta(txtusuarios, "idcontactos", "dato", "select idcontactos,nombre as dato from tbl_contactos where idcliente=" + txtclientes.SelectedValue.ToString)
                Catch ex As Exception

                End Try


            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    ''' <summary>
    ''' Public entry point for other forms to add an item. The arguments must follow the grid's
    ''' column order, because tsbNuevo and calcular later read the cells by the column names
    ''' Cantidad, Nombre, SubTotal, Moneda, idsoft and so on.
    ''' </summary>
    Public Sub agregar(ByVal cant As String, ByVal nombre As String, ByVal marca As String, ByVal modelo As String, ByVal descripcion As String, ByVal PrecioU As String, ByVal Subt As String, ByVal Moneda As String, ByVal idsoft As String, ByVal idmcia As String, ByVal idlicencia As String)
        Grid.Rows.Add(cant, nombre, marca, modelo, descripcion, PrecioU, Subt, Moneda, idsoft, idmcia, idlicencia)
    End Sub


    Private Sub txtproyectos_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproyectos.SelectedValueChanged

        Try
            ' Same "@"-joined convention as the client details. Any failure, including no project
            ' being selected, is swallowed and ListBox2 keeps its previous text.
            Dim dato() As String = getdatos("select Descripcion,Estado,Importancia from tbl_proyectos where idproyectos=" + txtproyectos.SelectedValue.ToString, 3).Split("@"c)
            ListBox2.Items.Clear()
            ListBox2.Items.Add("Descripción: " + dato(0))
            ListBox2.Items.Add("Estado: " + dato(1))
            ListBox2.Items.Add("Importancia: " + dato(2))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens erpagregar in merchandise mode as an MDI child of frmPrincipalEx. The tipo value is
    ''' set before Show so the form can act on it.
    ''' </summary>
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Me.Cursor = Cursors.WaitCursor
        With erpagregar
            .tipo = "MERCANCIA"
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same window as tsbModificar_Click, but with tipo set to "SOFTWARE".
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Cursor = Cursors.WaitCursor
        With erpagregar
            .tipo = "SOFTWARE"
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens erplicencia as an MDI child of the main window.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Cursor = Cursors.WaitCursor
        With erplicencia
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click

        ' The next folio is the table's highest folio plus one. Val turns an empty or non-numeric
        ' result into 0, so the first quotation ever saved gets folio 1.
        Dim folio As String = (Val(getdato2("Select MAX(folio) as dato from tbl_cotizaciones", "dato")) + 1).ToString
        ' The exchange rate is only checked for being non-empty. It is held with a comma here and
        ' switched back to a period when it is passed as @Cambio.
        Dim cambio As String = txtcambio.Text.Replace(".", ",")
        If cambio.Length <= 0 Then
            MessageBox.Show("No ha seleccionado el tipo de cambio")
            Exit Sub
        End If
        ' Both checks run before any insert, so a rejected save writes nothing. The folio already
        ' computed is simply discarded.
        If txtproyectos.SelectedValue Is Nothing Then
            MessageBox.Show("No ha seleccionado el proyecto")
            Exit Sub
        End If

        ' Stops one short of RowCount, so the grid's last row is never saved. calcular uses the
        ' same bound, which keeps the displayed totals matching what gets stored.
        For c = 0 To Grid.RowCount - 2
            Dim moneda As String = Grid.Rows(c).Cells("Moneda").Value.ToString
            Dim subtotal As String = Grid.Rows(c).Cells("SubTotal").Value.ToString
            ' Decimal commas are turned into periods for the subtotal and unit price before they
            ' are sent as string parameters.
            subtotal = subtotal.Replace(",", ".")
            Dim preciounitario As String = Grid.Rows(c).Cells("PrecioUnitario").Value.ToString
            preciounitario = preciounitario.Replace(",", ".")
            Dim cantidad As String = Grid.Rows(c).Cells("Cantidad").Value.ToString
            Dim idsoft As String = Grid.Rows(c).Cells("idsoft").Value.ToString
            Dim idmcia As String = Grid.Rows(c).Cells("idmcia").Value.ToString
            Dim idlicencia As String = Grid.Rows(c).Cells("idlicencia").Value.ToString
            Dim nombre As String = Grid.Rows(c).Cells("Nombre").Value.ToString
            Dim marca As String = Grid.Rows(c).Cells("Marca").Value.ToString
            Dim modelo As String = Grid.Rows(c).Cells("Modelo").Value.ToString
            Dim descripcion As String = Grid.Rows(c).Cells("Descripcion").Value.ToString
            ' Gives the selected contact id, or 0 when nothing is selected: If(Nothing, "") yields
            ' "", and Val("") is 0. The check after the loop relies on that 0.
            Dim atencion As String = Val(If(txtusuarios.SelectedValue, "").ToString).ToString

            ' One row is inserted per grid item, and all of them share the same folio. estado is
            ' fixed at 0, and the date is built into the SQL text by FechaSQL rather than passed
            ' as a parameter.
            Dim query As String = "insert into tbl_cotizaciones(Nombre,Marca,Modelo,Descripcion,idsoftware,idproducto,idlicencia,estado,cantidad,PrecioUnitario,moneda,PrecioTotal,Cambio,idproyecto,folio,fecha,idcontacto)"
            query += " values(@Nombre,@Marca,@Modelo,@Descripcion,@idsoftware,@idproducto,@idlicencia,0,@cantidad,@PrecioUnitario,@moneda," + _
            "@PrecioTotal,@Cambio,@idproyecto,@folio," + FechaSQL(Now) + ",@idcontacto)"
            ' Each item gets its own connection, opened here and closed when the Using blocks end.
            Using conexion As SqlConnection = pfAbrirConexionEx()
                Using cmdInsert As New SqlCommand(query, conexion)
                    cmdInsert.CommandType = CommandType.Text
                    cmdInsert.Parameters.AddWithValue("@Nombre", nombre)
                    cmdInsert.Parameters.AddWithValue("@Marca", marca)
                    cmdInsert.Parameters.AddWithValue("@Modelo", modelo)
                    cmdInsert.Parameters.AddWithValue("@Descripcion", descripcion)
                    cmdInsert.Parameters.AddWithValue("@idsoftware", idsoft)
                    cmdInsert.Parameters.AddWithValue("@idproducto", idmcia)
                    cmdInsert.Parameters.AddWithValue("@idlicencia", idlicencia)
                    cmdInsert.Parameters.AddWithValue("@cantidad", cantidad)
                    cmdInsert.Parameters.AddWithValue("@PrecioUnitario", preciounitario)
                    cmdInsert.Parameters.AddWithValue("@moneda", moneda)
                    cmdInsert.Parameters.AddWithValue("@PrecioTotal", subtotal)
                    cmdInsert.Parameters.AddWithValue("@Cambio", cambio.Replace(",", "."))
                    cmdInsert.Parameters.AddWithValue("@idproyecto", txtproyectos.SelectedValue.ToString)
                    cmdInsert.Parameters.AddWithValue("@folio", folio)
                    cmdInsert.Parameters.AddWithValue("@idcontacto", atencion)
                    conexion.Open()
                    cmdInsert.ExecuteNonQuery()
                End Using
            End Using

        Next
        Me.Cursor = Cursors.WaitCursor
        ' Every row of the folio carries the same idcontacto, so whichever row the lookup returns
        ' gives the contact chosen at save time.
        Dim idcontacto As String = getdato2("select idcontacto as dato from tbl_cotizaciones where folio =" + folio, "dato")
        If Val(idcontacto) > 0 Then
            ' getdatos2 joins its columns with "|" in the order nombre, telefono, correo.
            ' imprimecot takes (Atencion, correo, telefono), which is why index 2 comes before
            ' index 1.
            Dim info() As String = getdatos2("select nombre,telefono,correo from tbl_contactos where idcontactos=" + idcontacto, 3).Split("|"c)
            imprimecot(folio, info(0), info(2), info(1))
        Else
            imprimecot(folio, "SIN CONTACTO DIRECTO", "", "")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads every saved row of the folio, joined to its project and client, into dtbData. It then
    ''' spreads the items over 11-per-sheet copies of the template, writes grand totals on each
    ''' sheet, and exports and opens a PDF through frmFolios.
    ''' </summary>
    Sub imprimecot(ByVal folio As String, ByVal Atencion As String, ByVal correo As String, ByVal telefono As String)
        Dim strQuery As String = ""
        Dim i As Integer = 0

        strQuery = strQuery & "  select tbl_cotizaciones.idcotizacion  as idcotizacion,tbl_cotizaciones.folio as folio, tbl_cotizaciones.cantidad as cantidad,tbl_cotizaciones.PrecioUnitario as PrecioUnitario,tbl_cotizaciones.moneda as moneda,tbl_cotizaciones.PrecioTotal as PrecioTotal,tbl_cotizaciones.Cambio as Cambio"
        strQuery = strQuery & " ,tbl_cotizaciones.Nombre as nombre,tbl_cotizaciones.marca as marca,tbl_cotizaciones.modelo as modelo,tbl_cotizaciones.descripcion as descripcion,Nombre_Comercial,Razon,RFC,tbl_proyectos.Nombre as Nombre_Proyecto,tbl_cotizaciones.fecha as fecha"
        strQuery = strQuery & " from tbl_cotizaciones inner join tbl_proyectos on idproyecto = idproyectos inner join tbl_clientes on idcliente = idclientes"
        strQuery += " where folio = " + folio
        Dim empresa_entrega As String = getdato(strQuery, "nombre_empresa_entrega")
        Dim sqlDataCmd As New SqlCommand
        Dim dtsDatos As DataSet
        Dim dtbData As DataTable

        ' pfExecQuerySelect fills a DataSet from the joined query. Table 0 then holds one row per
        ' quotation item, with the header fields repeated on each row.
        Dim conexion As SqlConnection = pfAbrirConexionEx()
        With sqlDataCmd
            conexion.Open()
            .Connection = conexion
            .CommandType = CommandType.Text
            dtsDatos = pfExecQuerySelect(strQuery, conexion)
            dtbData = dtsDatos.Tables(0)
        End With
        sqlDataCmd.Dispose()
        conexion.Dispose()

        Dim strFolio As String = ""

        Try
            strFolio = folio
            strFolio = "COT-" & strFolio
        Catch ex As Exception

        End Try

        Try
            Dim strEmpresaEntrega As String = dtbData.Rows(0)("Nombre_Comercial").ToString.Trim
        Catch ex As Exception
        End Try

        Dim hojacabecera As Integer = 0
        Dim residuo As Double
        Dim ciclo As Integer

        ' Finds the index of the last sheet at 11 items per sheet. For example, 11 rows give 10/11
        ' and index 0, one sheet; 12 rows give 1, two sheets; 23 rows give 2, three sheets. With
        ' no rows or a quotient of 101 or more, nothing matches and the index stays 0.
        residuo = (((dtbData.Rows.Count - 1) / 11))
        For ciclo = 0 To 100
            If residuo >= ciclo And residuo < (ciclo + 1) Then
                hojacabecera = ciclo
                Exit For
            End If
        Next

        Dim ExcelApp As New Microsoft.Office.Interop.Excel.Application, Excelwb As Microsoft.Office.Interop.Excel.Workbook, ExcelSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim rutaArchivo As String = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
        Dim nombreArchivo As String
        nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("cotizacion.xlsx")
        ' This fixed path replaces the stored setting read just above. It is also where the
        ' embedded "cotizacion" resource is written next.
        rutaArchivo = "c:\ControlActivos\Plantillas\salidas.xlsx"

        Try
            nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("cotizacion.xlsx")
        Catch ex As Exception
            nombreArchivo = System.IO.Path.GetFileNameWithoutExtension("cotizacion.xlsx")
        End Try

        ' The resource's bytes overwrite the template file on every run, so the existence check
        ' below tests the file just written.
        File.WriteAllBytes("c:\ControlActivos\Plantillas\salidas.xlsx", CType(My.Resources.ResourceManager.GetObject(nombreArchivo), Byte()))

        If Not My.Computer.FileSystem.FileExists(rutaArchivo) Then
            lfPlantillaNoEncontrada(False, Me.Text)
            ExcelApp.Quit()
            Exit Sub
        End If

        Try
            ' Workbooks.Add opens a new workbook based on the template, so the template file
            ' itself stays unchanged.
            Excelwb = ExcelApp.Workbooks.Add(rutaArchivo)
        Catch ex As Exception
            MessageBox.Show("Error archivo Excel: " & ex.Message)
            Exit Sub
        End Try

        For c = 0 To hojacabecera
            If c > hojacabecera Then
                Exit Sub
            End If

            ' The current sheet is copied before it is filled, so each following sheet starts as
            ' an unfilled template copy. Sheet c+1 is therefore always present when the loop
            ' reaches it.
            If c + 1 <= hojacabecera Then
                Excelwb.Worksheets(c + 1).Copy(After:=Excelwb.Worksheets(c + 1))
            End If

            ExcelSheet = Excelwb.Worksheets(c + 1)

            Try
                ' Page label such as "2 de 3". The header cells come from the first data row,
                ' since every row repeats the same client and project.
                ExcelSheet.Cells(4, "G").value = (c + 1).ToString & " de " & (hojacabecera + 1).ToString
                ExcelSheet.Cells(2, "G").value = folio
                ExcelSheet.Cells(3, "G").value = dtbData.Rows(0).Item("fecha").ToString.Trim
                ExcelSheet.Cells(12, "C").value = dtbData.Rows(0).Item("Nombre_Comercial").ToString.Trim
                ExcelSheet.Cells(11, "F").value = dtbData.Rows(0).Item("RFC").ToString.Trim
                ExcelSheet.Cells(12, "F").value = dtbData.Rows(0).Item("Razon").ToString.Trim
                ExcelSheet.Cells(1, "D").value = "Cotizacion | Proyecto:" & dtbData.Rows(0).Item("Nombre_Proyecto").ToString.Trim
                ''nuevo dato
                ExcelSheet.Cells(10, "C").value = Atencion
                ExcelSheet.Cells(11, "C").value = telefono

            Catch ex As Exception

            End Try

            '''''''''''''''''''''''Tirar los datos de la tabla
            If dtbData.Rows.Count <> 0 Then
                Dim ruta As Integer = 0

                Dim total As Double = 0
                Dim ciclo2 As Integer = dtbData.Rows.Count()
                Dim filaInicial As Object = (c * 10) + c
                Dim filaFinal As Object = ((c * 10) + 10) + c

                ' Every sheet walks all rows to build the total, so cells H29 to H31 on each page
                ' show the grand total of the whole quotation. Only that page's 11 items are
                ' written to its body.
                For i = 0 To dtbData.Rows.Count - 1
                    Dim cambio As Double
                    Double.TryParse(dtbData.Rows(i).Item("Cambio").ToString.Trim, cambio)
                    Dim moneda As String = dtbData.Rows(i).Item("Moneda").ToString.Trim
                    Dim subtotal As String = dtbData.Rows(i).Item("PrecioTotal").ToString.Trim
                    Dim total2 As Double

                    ' Rows whose currency contains "US" are converted with the exchange rate
                    ' stored on that row; all others count as they are. A value that fails to
                    ' parse counts as 0.
                    If moneda.Contains("US") Then
                        Double.TryParse(subtotal, total2)
                        total2 = total2 * cambio
                    Else
                        Double.TryParse(subtotal, total2)
                    End If

                    total = total + total2

                    ' Sheet c takes items 11c through 11c+10, written from sheet row 19 down. For
                    ' example, on sheet 1, item 11 lands on row 19.
                    If i >= (c * 10) + c AndAlso i <= ((c * 10) + 10) + c Then
                    Try
                        ExcelSheet.Cells(i + 19 - (c * 10) - c, "B").value = dtbData.Rows(i).Item("Cantidad").ToString.Trim
                        ExcelSheet.Cells(i + 19 - (c * 10) - c, "C").value = dtbData.Rows(i).Item("Nombre").ToString.Trim
                        ExcelSheet.Cells(i + 19 - (c * 10) - c, "D").value = dtbData.Rows(i).Item("Descripcion").ToString.Trim + ", Marca:" + dtbData.Rows(i).Item("Marca").ToString.Trim + ", Modelo: " + dtbData.Rows(i).Item("Modelo").ToString.Trim
                        ExcelSheet.Cells(i + 19 - (c * 10) - c, "G").value = dtbData.Rows(i).Item("PrecioUnitario").ToString.Trim
                        ExcelSheet.Cells(i + 19 - (c * 10) - c, "H").value = dtbData.Rows(i).Item("PrecioTotal").ToString.Trim

                    Catch ex As Exception

                    End Try
                    End If

                Next

                Dim subtotal1 As Double = total
                ' VAT is a flat 16 percent of the converted subtotal. A subtotal of 1000 gives "$
                ' 1000 MXN", "$ 160 MXN" and "$ 1160 MXN".
                Dim iva As Double = 0.16 * subtotal1
                ExcelSheet.Cells(29, "H").value = "$ " & subtotal1 & " MXN"
                ExcelSheet.Cells(30, "H").value = "$ " & iva & " MXN"
                ExcelSheet.Cells(31, "H").value = "$ " & (subtotal1 + iva).ToString & " MXN"

                ExcelSheet = Excelwb.Worksheets(c + 1)
                ExcelSheet.Select()
                ExcelApp.Visible = False
                Try
                    ' Removes any earlier PDF for this folio and sheet index, so a re-export is
                    ' not blocked by an old file.
                    Dim rutaPdf As String = "C:\ControlActivos\Folios\" + folio + "_" + c.ToString + ".pdf"
                    If IO.File.Exists(rutaPdf) = True Then
                        IO.File.Delete(rutaPdf)
                    End If
                Catch ex As Exception

                End Try

            End If
        Next

        Try
            ' The whole workbook is exported under the folio with suffix "0", and then the file
            ' named Folios-<folio>_0.pdf is opened. Any failure in either step ends in the same
            ' message.
            frmFolios.Pdf(Excelwb, folio, "0")
            Process.Start("C:\ControlActivos\Folios\Folios-" & folio & "_0.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
            Exit Sub
        End Try

    End Sub
    Sub correocot(ByVal folio As String)

    End Sub
    ''' <summary>
    ''' Opens erpadicionales as an MDI child of the main window.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Cursor = Cursors.WaitCursor
        With erpadicionales
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The rate is normalized to a decimal comma before calcular parses it. The labels then
        ' show subtotal, 16 percent VAT and total using the same rule imprimecot applies.
        txtcambio.Text = txtcambio.Text.Replace(".", ",")
        If txtcambio.Text.Length > 0 Then
            Me.Cursor = Cursors.WaitCursor
            Dim subtotal As Double = calcular()
            Dim iva As Double = 0.16 * subtotal

            lblsubtotal.Text = "SubTotal: $ " & subtotal & " MXN"
            lbliva.Text = "IVA: $" & iva & " MXN"
            lbltotal.Text = "Total: $" + (subtotal + iva).ToString + " MXN"
            Me.Cursor = Cursors.Default
        Else
            MessageBox.Show("Ingrese el tipo de cambio al dia de hoy")
        End If

    End Sub

    ''' <summary>
    ''' Adds up the grid's SubTotal cells, multiplying those whose currency contains "US" by the
    ''' rate in txtcambio. For example, 100 US at rate 17 plus 50 MXN gives 1750. Cells that fail to
    ''' parse add 0.
    ''' </summary>
    Function calcular() As Double
        Dim subtotales As Double = 0

        For x = 0 To Grid.RowCount - 2

            Dim cambio As Double
            Double.TryParse(txtcambio.Text, cambio)
            Dim moneda As String = Grid.Rows(x).Cells("Moneda").Value.ToString
            Dim subtotal As String = Grid.Rows(x).Cells("SubTotal").Value.ToString
            Dim total As Double

            If moneda.Contains("US") Then
                Double.TryParse(subtotal, total)
                total = total * cambio
            Else
                Double.TryParse(subtotal, total)
            End If

            subtotales = subtotales + total

        Next


        Return subtotales
    End Function

End Class
