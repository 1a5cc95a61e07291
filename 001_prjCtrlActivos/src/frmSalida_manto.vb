Imports System.Data
Imports System.Data.SqlClient
''' <summary>
''' Records maintenance exits of spare parts toward an origin chosen from a catalogue, and prints
''' exited parts to PDF. On load, the combo is filled with origins flagged for maintenance, and the
''' last origin saved in the CORIGEN registry setting is restored. The caller must set idref and
''' idcond, or set multiple with multref and multcond, before tsbNuevo runs. Each saved exit inserts
''' a tblsalidas_manto_ref row and sets estado_ref=1 on the part, which is the state reimprime2
''' later filters on to lay rows ten per sheet into an Excel template and export them.
''' </summary>
Public Class frmsalida_manto
    ''' <summary>
    ''' Single part id, spliced unquoted into SQL as a numeric literal; in multiple mode it is
    ''' overwritten with each list item and keeps the last one.
    ''' </summary>
    Public idref As String = ""
    ''' <summary>
    ''' Comma-separated part ids and condition ids, read only when multiple is True and paired by
    ''' position, so both lists need the same order and length.
    ''' </summary>
    Public multref As String = ""
    Public multcond As String = ""
    Public idcond As String = ""
    Public multiple As Boolean = False
    Private Sub frmsalida_manto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carga()
        ' Restores the origin that tsbNuevo_Click saved to the registry, overriding whatever carga
        ' selected.
        Dim x As String = GetSetting("ControldeActivos", "General", "CORIGEN", "").ToString
        txtOrigen.Text = x

    End Sub

    Private Sub carga()

        Dim x As String
        Try
            ' Only origins with mantenimiento=1 are offered; a failure is swallowed so the form
            ' still opens with an empty list.
            Dim cmd As String = "select idorigenes,nombre_origen from tblorigenes where mantenimiento=1"
            lfCargarCatalogoIDConsulta(Me.txtOrigen, "idorigenes", "nombre_origen", cmd)
        Catch ex As Exception

        End Try

        x = GetSetting("ControldeActivos", "General", "CORIGEN", "").ToString
        txtOrigen.Text = x
    End Sub
    ''' <summary>
    ''' folio is inserted verbatim inside the parentheses of the WHERE clause, so the caller passes
    ''' a boolean condition rather than a plain number; it also becomes part of the PDF file names.
    ''' </summary>
    Public Sub reimprime2(ByVal folio As String)
        Dim HyperLinkPath As String
        Dim cur As Integer
        Dim sql2 As String
        sql2 = "  select no_inventario,linea,descripcion,marca,modelo,serie,tblorigenes.nombre_origen as Origen,folio_registro,tblsalidas_manto_ref.folio as folio from tblRefacciones "
        sql2 = sql2 & " inner join tblcondiciones on idcondiciones= idcondicion"
        sql2 = sql2 & " inner join tblposiciones on idposiciones = idalmacen "
        sql2 = sql2 & " inner join tblpasillos on idpasillos = idpasillo"
        sql2 = sql2 & " inner join tblrelacion on idrelacion = idrel "
        sql2 = sql2 & "  inner join tbldetalles_guia on idref = idRefacciones"
        sql2 = sql2 & "  inner join tblnuevaentrada on idnuevaentrada = tbldetalles_guia.identrada"
        sql2 = sql2 & "  inner join tblorigenes on idorigenes = idorigen"

        sql2 = sql2 & " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        sql2 = sql2 & " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "


        sql2 = sql2 & " where estado_ref = 1 and (" + folio + ")"
        Dim cms As SqlCommand = New SqlCommand
        Dim cnn As SqlConnection
        cnn = pfAbrirConexionEx()
        cnn.Open()
        cms.Connection = cnn
        cms.CommandType = CommandType.Text
        Dim ds2 As DataSet
        Dim dt As DataTable
        ds2 = pfExecQuerySelect(sql2, cnn)
        dt = ds2.Tables(0)
        cnn.Close()
        Dim k As Integer = 0
        ' Finds how many sheets are needed at ten rows each, as the integer part of (rows-1)/10.
        ' For example, 25 rows give 2.4, so cur=2 and three sheets; 0 rows give -0.1, no i
        ' matches, and cur stays 0.
        Dim num As Double = (dt.Rows.Count - 1) / 10
        For i As Integer = 0 To 100
            If num >= i And num < i + 1 Then
                cur = i
                Exit For
            End If
        Next

        Dim ExcelApp As New Microsoft.Office.Interop.Excel.Application
        Dim Libro As Microsoft.Office.Interop.Excel.Workbook
        Dim Hoja As Microsoft.Office.Interop.Excel.Worksheet

        Dim nomplantilla As String
        nomplantilla = GetSetting("ControldeActivos", "General", "PMANTOS", "")

        ' A missing template path quits the Excel instance already started and produces no PDF.
        If My.Computer.FileSystem.FileExists(nomplantilla) = False Then
            lfPlantillaNoEncontrada(False, Me.Text)
            ExcelApp.Quit()
            Exit Sub
        End If
        Libro = ExcelApp.Workbooks.Add(nomplantilla)

        For k = 0 To cur
            If k > cur Then
                Exit Sub
            End If
            ' The sheet is copied before it is filled, so the next iteration works on an unfilled
            ' copy of the template.
            If k + 1 <= cur Then
                Libro.Worksheets(k + 1).Copy(After:=Libro.Worksheets(k + 1))
            End If
            Hoja = Libro.Worksheets(k + 1)
            Try
                ' Writes "page k+1 of cur+1" into AX6 and AZ6.
                Hoja.Cells(6, "AX").value = (k + 1).ToString
                Hoja.Cells(6, "AZ").value = (cur + 1).ToString
            Catch ex As Exception

            End Try
            If Not dt.Rows.Count = 0 Then
                Try
                    Hoja.Cells(4, "J").value = Now.ToString
                Catch ex As Exception

                End Try

                Dim columnas As Integer = 0

                Dim filas As Integer = dt.Rows.Count
                ' Each sheet takes table rows 10k through 10k+9 and writes them to sheet rows 19
                ' to 28. For k=1, rows 10 to 19 land on rows 19 to 28. Indexes past the last row
                ' throw and are swallowed, which leaves the tail of the last page blank.
                For columnas = (k * 9 + k) To ((k * 9) + 9 + k)
                    Try
                        ' Columns B to J hold inventory number, a fixed quantity of 1, line,
                        ' description, brand, model, serial, origin name and folio_registro.
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "B").value = dt.Rows(columnas).Item(0).ToString.Trim  'llenado de excel...
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "C").value = "1"
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "D").value = dt.Rows(columnas).Item(1).ToString.Trim
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "E").value = dt.Rows(columnas).Item(2).ToString.Trim
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "F").value = dt.Rows(columnas).Item(3).ToString.Trim
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "G").value = dt.Rows(columnas).Item(4).ToString.Trim
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "H").value = dt.Rows(columnas).Item(5).ToString.Trim
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "I").value = dt.Rows(columnas).Item(6).ToString.Trim
                        Hoja.Cells(columnas + 19 - (k * 9) - k, "J").value = dt.Rows(columnas).Item(7).ToString.Trim

                    Catch ex As Exception

                    End Try


                Next
                Hoja = Libro.Worksheets(k + 1)
                Hoja.Select()
                ExcelApp.Visible = True

                Dim nom As String
                Try
                    ' Removes any earlier PDF for this folio and page index so the export does not
                    ' collide with an old file.
                    nom = "C:\ControlActivos\Folios\Folios-" + folio + "_" + k.ToString + ".pdf"
                    If System.IO.File.Exists(nom) = True Then
                        System.IO.File.Delete(nom)
                    End If
                Catch ex As Exception

                End Try
            End If
        Next

        Try
            ' Only the file with suffix _0 is opened afterwards, through the shell's default
            ' handler.
            frmFolios.Pdf(Libro, folio, "0")
            HyperLinkPath = "C:\ControlActivos\Folios\Folios-" + folio + "_" + "0" + ".pdf" 'rutas para ver el pdf apartir de que "k" sea 0
            Process.Start(HyperLinkPath)
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")

        End Try


    End Sub
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim x As String = txtOrigen.Text
        ' The origin is saved before any validation, so it is remembered even when the save is
        ' rejected.
        SaveSetting("ControldeActivos", "General", "CORIGEN", x)
        Dim ult As Integer = Val(getdato("select MAX(folio) as dato from tblsalidas_manto_ref", "dato")) + 1
        If txtOrigen.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione un origen válido del catálogo")
            Exit Sub
        End If
        If multiple = True Then
            ' Multiple selection is refused for origins whose text contains "LABORA".
            If txtOrigen.Text.Contains("LABORA") = True Then
                MessageBox.Show("El tipo de salida por selección múltiple solo estan disponibles proveedores externos")
                Exit Sub
            End If
        End If
        If txtOrigen.Text.Contains("LABORA") = True Then
            If txtfolio.Text.Length > 0 Then
                ' A laboratory folio_registro must not already exist among rows with estado>=0.
                If Val(getdato("select count(folio_registro) as dato from tblsalidas_manto_ref where folio_registro = " & Val(txtfolio.Text) & " and estado>=0", "dato")) > 0 Then
                    MessageBox.Show("El folio ya existe, ingrese uno distinto")
                    Exit Sub
                End If
            Else
                MessageBox.Show("Ingrese el folio de laboratorio")
                Exit Sub

            End If

            Dim sql As String = "insert into tblsalidas_manto_ref (idref,iddestino,fecha_salida,idcondicion,idresp,comentarios,motivo,estado,folio_registro, folio)"
            ' Values map to idref, destination, current date, condition, idresp=0, the reason text
            ' into comentarios (quotes doubled), motivo=0, estado=0, folio_registro and folio=0.
            sql = sql & " values(" & idref & "," & txtOrigen.SelectedValue.ToString & "," & pfFechaSQL(Now) & "," & idcond & ",0,'" & txtmotivo.Text.Replace("'", "''") & "',0,0," & Val(txtfolio.Text) & ",0" & ")"

            Try
                sql = pfExecQuery(sql, Nothing)
                ' Any result text containing the character "0" is treated as not inserted, and the
                ' part is then not marked.
                If sql.Contains("0") = True Then
                    MessageBox.Show("Datos no insertados")
                    Exit Sub
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
                Exit Sub
            End Try
            ' Setting estado_ref=1 is what makes the part appear in reimprime2's query.
            sql = "update tblrefacciones set estado_ref=1 where idrefacciones = " + idref
            pfExecQuery(sql, Nothing)
        Else
            If multiple = True Then 'si se trata de una transferencia multiple
                Dim mulref() As String
                mulref = multref.Split(",")
                Dim mulcond() As String
                mulcond = multcond.Split(",")
                Dim i As Integer = 0
                Dim x2 As Integer
                ' Skips the last split element, which assumes a trailing comma. For example,
                ' "5,8," splits into three elements, x2=1, and only indexes 0 and 1 are processed.
                x2 = mulref.Length - 2
                pb.Value = 0
                pb.Maximum = x2
                pb.Value = 0
                Dim consult As String = " idrefacciones = "
                For i = 0 To x2
                    If i = 0 Then
                        consult = consult + mulref(i)
                    Else
                        consult = consult & " or idrefacciones = " & mulref(i)
                    End If
                    idref = mulref(i)
                    idcond = mulcond(i)
                    pb.Value = i
                    Dim sql As String = "insert into tblsalidas_manto_ref (idref,iddestino,fecha_salida,idcondicion,idresp,comentarios,motivo,estado,folio_registro,folio)"
                    sql = sql & " values(" & idref & "," & txtOrigen.SelectedValue.ToString & "," & pfFechaSQL(Now) & "," & idcond & ",0,'" & txtmotivo.Text.Replace("'", "''") & "',0,0," & Val(txtfolio.Text) & ",0" & ")"

                    Try
                        sql = pfExecQuery(sql, Nothing)
                        If sql.Contains("0") = True Then
                            MessageBox.Show("Datos no insertados")
                            ' A failed item shows a message and the loop moves on; only successful
                            ' items get estado_ref=1.
                            Continue For
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Error al insertar")
                        Continue For
                    End Try
                    sql = "update tblrefacciones set estado_ref=1 where idrefacciones = " + idref
                    pfExecQuery(sql, Nothing)
                Next
            Else

                Dim sql As String = "insert into tblsalidas_manto_ref (idref,iddestino,fecha_salida,idcondicion,idresp,comentarios,motivo,estado,folio_registro,folio)"
                sql = sql & " values(" & idref & "," & txtOrigen.SelectedValue.ToString & "," & pfFechaSQL(Now) & "," & idcond & ",0,'" & txtmotivo.Text.Replace("'", "''") & "',0,0," & Val(txtfolio.Text) & ", 0" & ")"

                Try
                    sql = pfExecQuery(sql, Nothing)
                    If sql.Contains("0") = True Then
                        MessageBox.Show("Datos no insertados")
                        Exit Sub
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al insertar")
                    Exit Sub
                End Try
                sql = "update tblrefacciones set estado_ref=1 where idrefacciones = " + idref
                pfExecQuery(sql, Nothing)
            End If
        End If

        ' Refreshes the list on frmsalidasmanto before closing, so the exited parts are reflected
        ' there.
        frmsalidasmanto.cargaauto()
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub txtOrigen_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrigen.SelectedValueChanged
        ' Origins containing "LABO" expose the folio box, prefilled with the highest
        ' folio_registro plus one. For any other origin it is cleared, so Val gives 0 in the
        ' insert.
        If txtOrigen.Text.Contains("LABO") Then
            lblfolio.Visible = True
            txtfolio.Visible = True
            Dim gen As Integer = Val(getdato("select MAX(folio_registro) as dato from tblsalidas_manto_ref", "dato")) + 1
            txtfolio.Text = gen
        Else
            lblfolio.Visible = False
            txtfolio.Text = ""
            txtfolio.Visible = False
        End If
    End Sub

    Private Sub txtEmpresa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
