Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
''' <summary>
''' Dialog for cancelling a maintenance shipment of one or more spare parts: the public fields are
''' set before it is shown, the Yes answer in tsbNuevo_Click cancels the shipment in the database,
''' and imprimemanto builds the Excel sheets, PDF and mail body for a folio.
''' </summary>
Public Class frmcancelarsalida


    ''' <summary>
    ''' Single-mode refaccion id, used with idcond when multiple is False; in multiple mode the loop
    ''' overwrites it with each id from multref.
    ''' </summary>
    Public idref As String = ""
    ''' <summary>
    ''' Comma-separated refaccion ids with a trailing comma, paired by position with multcond, so
    ''' both lists must have the same order and length.
    ''' </summary>
    Public multref As String = ""
    Public multcond As String = ""
    ''' <summary>
    ''' Destination name; it fills lbldestino, and in imprimemanto a value containing "LABO" selects
    ''' the PBAJAS template instead of PMANTOS.
    ''' </summary>
    Public hacia As String = ""
    Dim cie As Boolean = False
    Public idcond As String = ""
    ''' <summary>
    ''' Chooses between the list path (multref/multcond) and the single path (idref/idcond) in
    ''' tsbNuevo_Click.
    ''' </summary>
    Public multiple As Boolean = False
    Private Sub frmcancelarsalida_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carga()
        lbldestino.Text = "Destino: " + hacia
        ' An empty destination only warns and sets cie; the form still opens.
        If hacia.Length <= 0 Then
            MessageBox.Show("Error al traer el destino, seleccione nuevamente")
            cie = True
        End If
    End Sub

    Private Sub carga()
        Try
            ' Only origins flagged for maintenance are loaded into the combo, and any load error
            ' is swallowed, leaving the combo empty.
            Dim sql = "select idorigenes,nombre_origen from tblorigenes where mantenimiento=1"
            lfCargarCatalogoIDConsulta(txtOrigen, "idorigenes", "nombre_origen", sql)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim x = MessageBox.Show("Está seguro de cancelar el envío de las refacciones al proveedor?", "TortebexTrack Salidas a mantenimiento", MessageBoxButtons.YesNo)
        If x = DialogResult.Cancel Then
            MessageBox.Show("Cancel pressed")
        ElseIf x = DialogResult.No Then
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        ElseIf x = DialogResult.Yes Then
            Cursor = Cursors.WaitCursor
        End If


        If multiple = True Then
            ' Both lists end with a comma, so Split yields one empty trailing item.
            Dim entidades = multref.Split(",")
            Dim entcond = multcond.Split(",")
            Dim z = 0
            ' The last index skips the trailing empty item: "5,8," splits to 3 items, so l = 1 and
            ' the loops visit 5 and 8.
            Dim l = entidades.Length - 2
            pb.Value = 0
            ' The bar's Maximum is the last index, so it reaches full on the final item.
            pb.Maximum = l
            pb.Value = 0
            ' Builds a predicate such as "idrefacciones = 5 or idrefacciones = 8", the same shape
            ' imprimemanto expects as its folio argument.
            Dim sql = " idrefacciones = "
            For z = 0 To l
                If z = 0 Then
                    sql = sql + entidades(z)
                Else
                    sql = sql + " or idrefacciones = " + entidades(z)
                End If
            Next
            For z = 0 To l


                idref = entidades(z)
                idcond = entcond(z)
                pb.Value = z
                ' Each part returns to estado_ref 0, then its shipment row gets estado -1 with the
                ' current date and the reason from txtpersona; doubling single quotes keeps an
                ' apostrophe in the text from ending the SQL string.
                pfExecQuery("update tblrefacciones set estado_ref=0 where idrefacciones = " + idref, Nothing)
                pfExecQuery("update tblsalidas_manto_ref set estado=-1,fecha_cancelacion =" + pfFechaSQL(Now) + ",motivo_cancelacion='" + txtpersona.Text.Replace("'", "''") + "' where idsalidas_manto_ref = " + idcond, Nothing)

            Next
            MessageBox.Show("Salida de equipo cancelada con éxito")
        Else

            ' Same two updates for one part, but this path shows no success message.
            pfExecQuery("update tblrefacciones set estado_ref=0 where idrefacciones = " + idref, Nothing)
            pfExecQuery("update tblsalidas_manto_ref set estado=-1,fecha_cancelacion =" + pfFechaSQL(Now) + ",motivo_cancelacion='" + txtpersona.Text.Replace("'", "''") + "'  where idsalidas_manto_ref = " + idcond, Nothing)
        End If


        Cursor = Cursors.Default
        Me.Close()

    End Sub
    Public Sub imprimemanto(folio As String)


        'traer los datos del folio en la base
        Dim sql = "  select no_inventario,linea,descripcion,marca,modelo,serie,tblorigenes.nombre_origen as Origen,folio_registro,or2.nombre_origen destino_mantenimiento,tblsalidas_manto_ref.folio as folio from tblRefacciones "
        sql = sql + " inner join tblcondiciones on idcondiciones= idcondicion"
        sql = sql + " inner join tblposiciones on idposiciones = idalmacen "
        sql = sql + " inner join tblrelacion on idrelacion = idrel "
        sql = sql + "  inner join tbldetalles_guia on idref = idRefacciones"
        sql = sql + "  inner join tblnuevaentrada on idnuevaentrada = tbldetalles_guia.identrada"
        sql = sql + "  inner join tblorigenes on idorigenes = idorigen"
        sql = sql + " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        sql = sql + " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        sql = sql + " where  (" + folio + ")"

        Dim consulta As New SqlClient.SqlCommand
        Dim cn = pfAbrirConexionEx()
        cn.Open()
        consulta.Connection = cn
        consulta.CommandType = CommandType.Text

        Dim da = pfExecQuerySelect(sql, cn)
        Dim dt As DataTable = da.Tables(0)
        Dim folioManto As String
        folioManto = ""
        Try
            ' With no rows the exception is swallowed and folioManto stays empty.
            folioManto = dt.Rows(0)(9).ToString().Trim()
            folioManto = "MANTO-" + folioManto
        Catch ex As Exception
        End Try

        Dim lugar = ""
        Try
            lugar = dt.Rows(0)(8).ToString().Trim()
        Catch ex As Exception
        End Try

        Dim tit = "Que tal buen dia, confirmo el envío del folio: " & folioManto & "<br>"
        Dim saludo = "Se envio el siguiente equipo <br>"
        saludo = saludo & "Persona quien recibe: " & txtpersona.Text & "<br>"
        Dim mailremite = getdato("select correo as dato from tblorigenes where nombre_origen ='" + lugar.Replace("'", "''") + "'", "dato")
        Dim asunto = "Envio a" & lugar & " " + folioManto


        tit = ""
        ' From here tit accumulates the HTML table that is passed to the mail form as its tabla.
        tit = tit + "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"


        tit = tit + " <tr>"
        tit = tit + " <th bgcolor=""#006600"">INVENTARIO</th>"
        tit = tit + " <th bgcolor=""#006600"">CANT</th>"
        tit = tit + " <th bgcolor=""#006600"">DESCRIPCION</th>"
        tit = tit + " <th bgcolor=""#006600"">MARCA</th>"
        tit = tit + " <th bgcolor=""#006600"">MODELO</th>"
        tit = tit + " <th bgcolor=""#006600"">SERIE</th>"
        tit = tit + " <th bgcolor=""#006600"">LINEA</th>"
        tit = tit + " <th bgcolor=""#006600"">ORIGEN</th>"
        tit = tit + " <th bgcolor=""#006600"">OR</th>"
        tit = tit + " </tr>"

        Dim z = 0
        Dim st As Double
        ' Each sheet holds 11 rows, so st is the zero-based index of the last sheet before
        ' truncation.
        st = (dt.Rows.Count - 1) / 11


        Dim loteacero As Integer
        Dim lp As Integer
        Dim ind As Integer
        Dim lim As Integer = 100
        ' The loop takes the integer part of st: 23 rows gives 22/11 = 2, so loteacero = 2 and
        ' three sheets are made; 11 rows gives 0.909, so one sheet. An empty result gives a
        ' negative st, matches no lp, and leaves loteacero at 0.
        For lp = 0 To lim Step 1
            If st >= lp And st < lp + 1 Then
                loteacero = lp
                Exit For
            End If
        Next

        Dim xlsx As New Excel.Application
        Dim libros As Excel.Workbook
        Dim sh As Excel.Worksheet
        Dim papel As String

        If hacia.Contains("LABO") Then
            papel = GetSetting("ControldeActivos", "General", "PBAJAS", "")
        Else
            papel = GetSetting("ControldeActivos", "General", "PMANTOS", "")
        End If

        ' Without the template, Excel is closed and nothing is printed or mailed.
        If My.Computer.FileSystem.FileExists(papel) = False Then
            lfPlantillaNoEncontrada(False, Text)
            xlsx.Quit()
            Exit Sub
        End If
        ' Workbooks.Add opens a new workbook based on the template file, so the template itself is
        ' not modified.
        libros = xlsx.Workbooks.Add(papel)


        For z = 0 To loteacero Step 1

            If z <= loteacero Then
                If z + 1 <= loteacero Then
                    ' The sheet is copied before it is filled, so every copy starts from the
                    ' template's content; a copy is made only when another sheet follows.
                    libros.Worksheets(z + 1).Copy(After:=libros.Worksheets(z + 1))
                End If
                sh = libros.Worksheets(z + 1)
                Try
                    sh.Cells(9, "G").value = txtpersona.Text.ToUpper
                    sh.Cells(91, "G").value = txtpersona.Text.ToUpper
                    ' Page counter, e.g. "2 de 3" on the second of three sheets.
                    sh.Cells(5, "J").value = (z + 1).ToString() + " de " + (loteacero + 1).ToString()
                Catch ex As Exception
                End Try

                ' The folio parameter is reused from here as the display folio "MANTO-<folio>" for
                ' the sheet header and file names.
                folio = dt.Rows(0)(9).ToString().Trim()
                folio = "MANTO-" + folio

                Try
                    sh.Cells(1, "J").value = folio
                Catch ex As Exception
                End Try


                Try
                    sh.Cells(10, "G").value = dt.Rows(0)(8).ToString().Trim()
                Catch ex As Exception
                End Try

                If dt.Rows.Count <> 0 Then
                    Try
                        sh.Cells(4, "J").value = Now.ToString
                    Catch ex As Exception
                    End Try
                    ind = 0
                    Dim maximo = dt.Rows.Count


                    ' Sheet z takes result rows 11z to 11z+10, e.g. z = 1 covers rows 11 to 21.
                    Dim filaDesde As Integer = (z * 10) + z
                    Dim filaHasta = ((z * 10) + 10) + z
                    For ind = filaDesde To filaHasta Step 1



                        Try
                            ' Subtracting 11z maps every sheet's slice to worksheet rows 19 to 29.
                            ' Indexes past the last result row throw, and the catch skips them, so
                            ' the last sheet is only partly filled.
                            sh.Cells(ind + 19 - (z * 10) - z, "B").value = dt.Rows(ind)(0).ToString().Trim()
                            sh.Cells(ind + 19 - (z * 10) - z, "C").value = "1"
                            sh.Cells(ind + 19 - (z * 10) - z, "D").value = dt.Rows(ind)(2).ToString().Trim()
                            sh.Cells(ind + 19 - (z * 10) - z, "E").value = dt.Rows(ind)(3).ToString().Trim()
                            sh.Cells(ind + 19 - (z * 10) - z, "F").value = dt.Rows(ind)(4).ToString().Trim()
                            sh.Cells(ind + 19 - (z * 10) - z, "G").value = dt.Rows(ind)(5).ToString().Trim()
                            sh.Cells(ind + 19 - (z * 10) - z, "H").value = dt.Rows(ind)(1).ToString().Trim()
                            sh.Cells(ind + 19 - (z * 10) - z, "I").value = dt.Rows(ind)(6).ToString().Trim()
                            sh.Cells(ind + 19 - (z * 10) - z, "J").value = dt.Rows(ind)(7).ToString().Trim()

                            Dim temtit As String
                            temtit = ""
                            ' The HTML row repeats the worksheet columns in the header's order,
                            ' and it is added only if all the cell writes before it succeeded.
                            temtit = temtit + " <tr>"
                            temtit = temtit + " <td>" + dt.Rows(ind)(0).ToString().Trim() + "</td>"
                            temtit = temtit + " <td>" + "1" + "</td>"
                            temtit = temtit + " <td>" + dt.Rows(ind)(2).ToString().Trim() + "</td>"
                            temtit = temtit + " <td>" + dt.Rows(ind)(3).ToString().Trim() + "</td>"
                            temtit = temtit + " <td>" + dt.Rows(ind)(4).ToString().Trim() + "</td>"
                            temtit = temtit + " <td>" + dt.Rows(ind)(5).ToString().Trim() + "</td>"
                            temtit = temtit + " <td>" + dt.Rows(ind)(1).ToString().Trim() + "</td>"
                            temtit = temtit + " <td>" + dt.Rows(ind)(6).ToString().Trim() + "</td>"
                            temtit = temtit + " <td>" + dt.Rows(ind)(7).ToString().Trim() + "</td>"
                            tit = tit + temtit

                        Catch ex As Exception
                        End Try


                    Next
                    sh = libros.Worksheets(z + 1)
                    sh.Select()


                    ' Excel is made visible so the user sees the filled workbook.
                    xlsx.Visible = True


                    folio = dt.Rows(0)(9).ToString().Trim()
                    folio = "MANTO-" + folio

                    Try


                        Dim direccion As String
                        direccion = "C:\ControlActivos\Folios\" + folio + "_" + z.ToString() + ".pdf"

                        ' Stale PDFs for this folio and sheet index are deleted first; failures
                        ' are ignored.
                        If System.IO.File.Exists(direccion) = True Then
                            File.Delete(direccion)
                        End If
                    Catch ex As Exception

                    End Try


                End If
            End If


        Next
        Try
            ' The workbook, display folio and "0" are handed to frmFolios.Pdf, then the PDF whose
            ' name is built from the same folio and "0" is opened with the default viewer.
            frmFolios.Pdf(libros, folio, "0")


            Process.Start("C:\ControlActivos\Folios\Folios-" + folio + "_0.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try

        tit = tit + "</table>"
        Dim f As frmmail_refacciones
        ' My.Forms returns the form's default instance, so its fields are set before Show.
        f = My.Forms.frmmail_refacciones
        f.iscod = True
        f.asunto = asunto
        f.para = ""
        f.saludo = saludo
        ' The greeting serves as both saludo and mensaje.
        f.mensaje = saludo
        f.tabla = tit
        f.MdiParent = frmPrincipalEx

        f.Location = Location


        f.de = "almacen@correo.example"
        f.nombre = "Nombre PEDRO RAMIREZ SOTO"
        f.puesto = "Puesto JEFE ALMACEN"
        ' Manual start position makes the copied Location take effect, placing the mail form over
        ' this one.
        f.StartPosition = FormStartPosition.Manual
        f.Show()

    End Sub
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub txtOrigen_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrigen.SelectedValueChanged

        ' Only laboratory origins need a folio; for any other origin the box is also cleared so a
        ' previous folio is not kept.
        If txtOrigen.Text.Contains("LABORA") Then
            lblfolio.Visible = True
            txtfolio.Visible = True
        Else
            lblfolio.Visible = False
            txtfolio.Text = ""
            txtfolio.Visible = False
        End If


    End Sub

    Private Sub txtEmpresa_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub GroupBox6_Enter(sender As Object, e As EventArgs) Handles GroupBox6.Enter

    End Sub
End Class
