Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Drawing.Printing
Imports System.Math
Imports System.Data.SqlClient
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json

''' <summary>
''' Records the dispatch of selected spare parts to sites under one new folio, using a guide number
''' and a delivery company. It then optionally prints the exit document and opens a prefilled mail
''' form. Before tsbNuevo_Click runs, the caller fills the public fields: the comma-separated lists
''' multref, multcond, multdest, multsol and pos, whose entries line up by index, plus dist, destin,
''' actualiza, masfilas and addfilas. That handler inserts one tblSalidas_salas row per part, adds
''' the addfilas items to tblnoinv, and builds an HTML table from frmMovimientoSalas.Grid rows for
''' the mail. Printing goes either through imprimesalida, which fills an Excel template from the
''' database and exports a PDF, or through GetDataFromSQLServer, SendDataToWebService and
''' DownloadGeneratedFile.
''' </summary>
Public Class frmAsignarguiamov

    ''' <summary>
    ''' Part id of the current pass in tsbNuevo_Click, taken from multref; it goes into the insert
    ''' and into the estado_ref update.
    ''' </summary>
    Public idref As String = ""
    ''' <summary>
    ''' Comma-separated part ids, expected to end with a comma. "5,8," splits into {"5","8",""}, so
    ''' Length - 2 = 1 and the loops visit indexes 0 and 1. Without the trailing comma the last id
    ''' is left out.
    ''' </summary>
    Public multref As String = ""
    ''' <summary>
    ''' Comma-separated condition ids, one per entry of multref at the same index.
    ''' </summary>
    Public multcond As String = ""
    ''' <summary>
    ''' Comma-separated destination ids aligned with multref; each becomes iddestino of its insert.
    ''' </summary>
    Public multdest As String = ""
    ''' <summary>
    ''' Comma-separated request ids aligned with multref; each becomes idsolicitud of its insert.
    ''' </summary>
    Public multsol As String = ""
    Public idsol As String = ""
    ''' <summary>
    ''' Destination id of the current pass; after the loop it holds the last part's value, which
    ''' selects the mail address.
    ''' </summary>
    Public iddest As String = ""
    ''' <summary>
    ''' SQL statement run once through pfExecQuery before any insert in tsbNuevo_Click; its result
    ''' is not checked and an exception from it is swallowed.
    ''' </summary>
    Public actualiza As String = ""
    ''' <summary>
    ''' Comma-separated row indexes into frmMovimientoSalas.Grid, aligned with multref. They are
    ''' used to read the inventory, description and other cells of each part.
    ''' </summary>
    Public pos As String = ""
    ''' <summary>
    ''' When True, tsbNuevo_Click accepts only a company whose text contains "MUDANZ" or "ENTREGA
    ''' PER".
    ''' </summary>
    Public dist As Boolean = False
    Public idcond As String = ""
    Public multiple As Boolean = False
    Public zona As String = ""
    ''' <summary>
    ''' Extra HTML table rows appended after the saved parts, just before the closing table tag of
    ''' the mail body.
    ''' </summary>
    Public masfilas As String = ""
    ''' <summary>
    ''' Items without inventory, with records separated by "{" and fields by "@". Fields run in the
    ''' order quantity, line, description, brand, model, series, reason, inventory; like multref,
    ''' the string must end with a separator.
    ''' </summary>
    Public addfilas As String = ""
    ''' <summary>
    ''' Destination text written into the mail rows by cargarow and handed to frmagregacolumna.
    ''' </summary>
    Public destin As String = ""
    ''' <summary>
    ''' Fills txtEmpresa with the delivery-company catalog; its SelectedValue becomes idempresa of
    ''' every insert. A failure leaves the list as it is and is not reported.
    ''' </summary>
    Private Sub frmAsignarguiamov_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        carga()
        Try
            mdlFunciones.lfCargarCatalogoID(txtEmpresa, "idempresas_entrega", "nombre_empresa_entrega", "tblEmpresas_entrega")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Has no body, so the call from the Load handler does nothing.
    ''' </summary>
    Private Sub carga()

    End Sub
    ''' <summary>
    ''' Builds one HTML table row from grid row cual, with the origin fixed to ALMACEN SISTEMAS and
    ''' the destination supplied by the caller. It yields nine cells and no guide cell, unlike the
    ''' ten-column header built in tsbNuevo_Click.
    ''' </summary>
    Function cargarowm(ByVal cual As Integer, ByVal destino As String) As String

        Dim marca As String = frmMovimientoSalas.Grid.Rows(cual).Cells("marca").Value
        Dim modelo As String = frmMovimientoSalas.Grid.Rows(cual).Cells("modelo").Value
        Dim serie As String = frmMovimientoSalas.Grid.Rows(cual).Cells("serie").Value
        Dim no_inv As String = frmMovimientoSalas.Grid.Rows(cual).Cells("inventario").Value
        Dim lin As String = frmMovimientoSalas.Grid.Rows(cual).Cells("linea").Value
        Dim des As String = frmMovimientoSalas.Grid.Rows(cual).Cells("descripcion").Value
        Dim cant As String = frmMovimientoSalas.Grid.Rows(cual).Cells("cant").Value
        Dim ord As String = frmMovimientoSalas.Grid.Rows(cual).Cells("Motivo").Value

        Dim donde = ""

        donde = donde + "" + " <tr>" + " <td>" + no_inv + "</td>" + " <td>" + cant + "</td>" + " <td>" + des + "</td>" + " <td>" + marca + "</td>" + " <td>" + modelo + "</td>" + " <td>" + serie + "</td>" + " <td>" + "ALMACEN SISTEMAS" + "</td>"
        donde = donde + " <td>" + destino + "</td>" + " <td>" + ord + "</td>"
        donde = donde + " </tr>"

        Return donde
    End Function
    ''' <summary>
    ''' Returns the inventory number of grid row cual; tsbNuevo_Click uses it to name the part whose
    ''' insert failed.
    ''' </summary>
    Function cargainv(ByVal cual As Integer) As String

        Dim no_inv As String = frmMovimientoSalas.Grid.Rows(cual).Cells("inventario").Value

        Return no_inv
    End Function
    ''' <summary>
    ''' Same row layout as cargarowm, except that the destination comes from destin and a tenth cell
    ''' carries the guide typed in txtguia. This matches the ten headers of the mail table.
    ''' </summary>
    Function cargarow(ByVal cual As Integer) As String
        Dim gu = txtguia.Text

        Dim marca As String = frmMovimientoSalas.Grid.Rows(cual).Cells("marca").Value
        Dim modelo As String = frmMovimientoSalas.Grid.Rows(cual).Cells("modelo").Value
        Dim serie As String = frmMovimientoSalas.Grid.Rows(cual).Cells("serie").Value
        Dim no_inv As String = frmMovimientoSalas.Grid.Rows(cual).Cells("inventario").Value
        Dim lin As String = frmMovimientoSalas.Grid.Rows(cual).Cells("linea").Value
        Dim des As String = frmMovimientoSalas.Grid.Rows(cual).Cells("descripcion").Value
        Dim cant As String = frmMovimientoSalas.Grid.Rows(cual).Cells("cant").Value
        Dim ord As String = frmMovimientoSalas.Grid.Rows(cual).Cells("Motivo").Value
        Dim destino = destin


        Dim donde = ""

        donde = donde + "" + " <tr>" + " <td>" + no_inv + "</td>" + " <td>" + cant + "</td>" + " <td>" + des + "</td>" + " <td>" + marca + "</td>" + " <td>" + modelo + "</td>" + " <td>" + serie + "</td>" + " <td>" + "ALMACEN SISTEMAS" + "</td>"
        donde = donde + " <td>" + destino + "</td>" + " <td>" + ord + "</td>" + " <td>" + gu + "</td>"
        donde = donde + " </tr>"

        Return donde
    End Function
    ''' <summary>
    ''' Prints from the grid, not the database: rows come from frmMovimientoSalas.Grid at the
    ''' indexes in pos and go into the template whose path is in the PSALAS registry setting. The
    ''' folio argument is replaced by SALA- plus one more than the highest folio in
    ''' tblSalidas_salas.
    ''' </summary>
    Public Sub imprimemanto(folio As String)
        Dim rowini, rowfin, n_pagina As Integer
        Dim refs = multref.Split(",")
        Dim posiciones = pos.Split(",")
        Dim nfols As Integer = Val(getdato("select MAX(folio) as dato from tblSalidas_salas", "dato")) + 1
        Dim longfolios As Integer = refs.Length - 2
        Dim cfol As Integer = 0

        ' n_pagina is the first whole number p with p <= longfolios/10 <= p+1. With 15 parts
        ' longfolios is 14, giving 1.4 and two sheets. With 11 parts it is 10, giving 1.0, which
        ' already matches p = 0, so one sheet. With no parts -0.1 matches nothing and n_pagina
        ' stays 0.
        Dim npaginas As Double = longfolios / 10
        Dim paginas As Integer = 0
        For paginas = 0 To 100
            If npaginas >= paginas And npaginas <= paginas + 1 Then
                n_pagina = paginas
                Exit For
            End If
        Next
        Dim app As Excel.Application = New Excel.Application
        Dim wb As Excel.Workbook
        Dim wh As Excel.Worksheet

        Dim ruta As String
        ruta = GetSetting("ControldeActivos", "General", "PSALAS", "")
        ' If the configured template file is missing, the user is told and Excel is closed before
        ' anything is written.
        If Not My.Computer.FileSystem.FileExists(ruta) Then
            lfPlantillaNoEncontrada(False, Me.Text)
            app.Quit()
            Exit Sub
        End If
        wb = app.Workbooks.Add(ruta)
        For cfol = 0 To n_pagina
            If cfol > n_pagina Then Exit Sub
            ' The current sheet is copied right after itself before it is filled, so the next
            ' sheet starts as a blank copy of the template.
            If (cfol + 1 <= n_pagina) Then
                wb.Worksheets(cfol + 1).Copy(after:=wb.Worksheets(cfol + 1))
            End If

            wh = wb.Worksheets(cfol + 1)
            Try
                ' Header cells: guide in G85, company in G92 and G9, and "page of total" in J5; a
                ' failing write skips the rest of this block.
                wh.Cells(85, "G").value = txtguia.Text.ToUpper
                wh.Cells(92, "G").value = txtEmpresa.Text
                wh.Cells(9, "G").value = txtEmpresa.Text
                wh.Cells(5, "J").value = (cfol + 1).ToString + " de " + (n_pagina + 1).ToString
            Catch ex As Exception

            End Try


            ' folio is rebuilt on every sheet from the same nfols, so all sheets carry the same
            ' SALA- number.
            folio = nfols
            folio = "SALA-" & folio
            Try
                wh.Cells(1, "J").value = folio
            Catch ex As Exception

            End Try
            ' longfolios is negative only when multref has no entry, in which case only the header
            ' is filled.
            If (longfolios >= 0) Then
                Try
                    wh.Cells(4, "J").value = Now.ToString
                Catch ex As Exception

                End Try
                Dim i As Integer = 0
                ' Each sheet takes eleven grid entries, i from 11*cfol to 11*cfol+10, written to
                ' sheet rows 19 to 29; for cfol = 1, i = 11 lands on row 19. An entry past the
                ' last part throws inside the Try, so that row stays blank.
                For i = cfol * 10 + cfol To cfol * 10 + 10 + cfol
                    Try
                        wh.Cells(i + 19 - cfol * 10 - cfol, "B").value = frmMovimientoSalas.Grid.Rows(posiciones(i)).Cells("inventario").Value
                        wh.Cells(i + 19 - cfol * 10 - cfol, "C").value = frmMovimientoSalas.Grid.Rows(posiciones(i)).Cells("cant").Value
                        wh.Cells(i + 19 - cfol * 10 - cfol, "D").value = frmMovimientoSalas.Grid.Rows(posiciones(i)).Cells("descripcion").Value
                        wh.Cells(i + 19 - cfol * 10 - cfol, "E").value = frmMovimientoSalas.Grid.Rows(posiciones(i)).Cells("marca").Value
                        wh.Cells(i + 19 - cfol * 10 - cfol, "F").value = frmMovimientoSalas.Grid.Rows(posiciones(i)).Cells("modelo").Value
                        wh.Cells(i + 19 - cfol * 10 - cfol, "G").value = frmMovimientoSalas.Grid.Rows(posiciones(i)).Cells("serie").Value
                        wh.Cells(i + 19 - cfol * 10 - cfol, "H").value = "ALMACEN SISTEMAS"
                        wh.Cells(i + 19 - cfol * 10 - cfol, "I").value = frmMovimientoSalas.Grid.Rows(posiciones(i)).Cells("Destino").Value

                        wh.Cells(i + 19 - cfol * 10 - cfol, "J").value = frmMovimientoSalas.Grid.Rows(posiciones(i)).Cells("Motivo").Value
                    Catch ex As Exception

                    End Try
                Next
                wh = wb.Worksheets(cfol + 1)
                wh.Select()
                app.Visible = True
                folio = nfols
                folio = "SALA-" & folio
                Try
                    ' Removes a PDF left under this folio and sheet number; a failure here is
                    ' ignored.
                    Dim archivo As String = "C:\ControlActivos\Folios\" & folio & "_" & cfol.ToString & ".pdf"

                    If File.Exists(archivo) Then
                        File.Delete(archivo)
                    End If
                Catch ex As Exception

                End Try
            End If
        Next
        Try
            ' Exports the workbook through frmFolios.Pdf and opens Folios-<folio>_0.pdf from the
            ' Folios folder; an error in either step shows one message.
            frmFolios.Pdf(wb, folio, "0")
            Process.Start("C:\ControlActivos\Folios\" & "Folios-" & folio & "_0" & ".pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try

    End Sub
    ''' <summary>
    ''' Prints a saved folio from the database. The query returns the folio's inventoried parts from
    ''' tblSalidas_salas followed by its tblnoinv items, and each sheet of the SALAS template gets
    ''' ten of those rows. folio must be the bare number because it is concatenated into both WHERE
    ''' clauses; the SALA- form is used only on the sheet and in PDF names.
    ''' </summary>
    Public Sub imprimesalida(folio As String)
        Dim rowini, rowfin, n_pagina As Integer
        ' The second SELECT of the union fills columns by position. For items without inventory,
        ' the no_inventario column therefore holds the quantity and NI holds the inventory number;
        ' isnoinv tells the two kinds apart.
        Dim sql = "    select no_inventario, tblrelacion.linea as linea,tblrelacion.descripcion,marca,modelo,serie,tblSalidas_salas.fecha," _
        & "  nombre_origen as destino,  '0' as isnoinv," _
        & " nombre_empresa_entrega," _
        & " tblSolicitudes_ref.motivo as orden,'' as NI " _
        & " from tblRefacciones  " _
        & " inner join tblSalidas_salas on idrefa = idRefacciones " _
        & " inner join tblrelacion on idrelacion = idrel   " _
        & " inner join tblorigenes on idorigenes = tblSalidas_salas.iddestino " _
        & " inner join tblEmpresas_entrega on tblSalidas_salas.idempresa = idEmpresas_entrega left join tblSolicitudes_Ref on idSolicitudes_Ref = idsolicitud  " _
        & " where tblSalidas_salas.folio = " & folio & " and isbaja<>1" _
        & "  union all" _
        & "  select CAST(cantidad AS VARCHAR(10)) as cantidad,Linea,Descripcion,Marca,Modelo,Serie,'' as fecha,'' as destino," & vbNewLine & _
            "'1' as isnoinv,'' as nombre_empresa_entrega,motivo as orden,inventario as NI  from tblnoinv where Folio_n = " & folio
        Dim empresaSalida = getdato(sql, "Empresa_Salida")
        Dim cmd As New SqlClient.SqlCommand
        Dim conn As SqlClient.SqlConnection = pfAbrirConexionEx()
        conn.Open()
        cmd.Connection = conn
        cmd.CommandType = CommandType.Text
        ' The rows are copied into a DataTable and the connection is closed before Excel is
        ' started.
        Dim dt As DataTable = pfExecQuerySelect(sql, conn).Tables(0)
        conn.Close()
        Dim folio2 As String = ""
        Try
            folio2 = folio
            folio2 = "SALA-" & folio2
        Catch ex As Exception

        End Try
        Try
        Catch ex As Exception


        End Try
        Dim folios As Integer
        Dim cantfol As Integer = 0
        ' n_pagina is the whole part of (rows - 1) / 10: 25 rows give 2.4, so three sheets, and 20
        ' rows give 1.9, so two sheets. With no rows, -0.1 matches no p and n_pagina stays 0,
        ' giving one header-only sheet.
        Dim npaginas As Double = (dt.Rows.Count - 1) / 10
        Dim paginas As Integer = 0
        For paginas = 0 To 1000
            If npaginas >= paginas And npaginas < paginas + 1 Then
                n_pagina = paginas
                Exit For
            End If
        Next

        Dim app As Excel.Application = New Excel.Application
        Dim wb As Excel.Workbook
        Dim wh As Excel.Worksheet
        Dim ruta As String
        Dim base As String
        ' ruta ends up as the fixed Plantillas path whatever PSALAS holds.
        ruta = GetSetting("ControldeActivos", "General", "PSALAS", "")
        base = System.IO.Path.GetFileNameWithoutExtension("SALAS.xlsx")
        ruta = "c:\ControlActivos\Plantillas\SALAS.xlsx"
        Try
            base = System.IO.Path.GetFileNameWithoutExtension("SALAS.xlsx")
        Catch ex As Exception
            base = System.IO.Path.GetFileNameWithoutExtension("SALAS.xlsx")
        End Try

        ' Writes the embedded resource SALAS over the template file on every call, so the workbook
        ' opened below always comes from the resource. The Plantillas folder must exist, because
        ' this write is not inside a Try.
        System.IO.File.WriteAllBytes("c:\ControlActivos\Plantillas\SALAS.xlsx",
                      DirectCast(My.Resources.ResourceManager.GetObject(base), Byte()))
        ruta = "C:\ControlActivos\Plantillas\SALAS.xlsx"


        If Not My.Computer.FileSystem.FileExists(ruta) Then
            lfPlantillaNoEncontrada(False, Me.Text)
            app.Quit()
            Exit Sub
        End If
        wb = app.Workbooks.Add(ruta)
        For cantfol = 0 To n_pagina
            If cantfol > n_pagina Then Exit Sub
            ' As in imprimemanto, the sheet is duplicated before being filled so the next page
            ' starts from the template.
            If (cantfol + 1 <= n_pagina) Then
                wb.Worksheets(cantfol + 1).Copy(after:=wb.Worksheets(cantfol + 1))
            End If

            wh = wb.Worksheets(cantfol + 1)
            Try
                ' Fixed headers: technician label in G9, guide in I49 and page count in J5.
                wh.Cells(9, "G").value = "TECNICO DE SISTEMAS"
                wh.Cells(49, "I").value = txtguia.Text
                wh.Cells(5, "J").value = (cantfol + 1).ToString + " de " + (n_pagina + 1).ToString
            Catch ex As Exception

            End Try

            folio = folio2

            Try
                wh.Cells(1, "J").value = folio
            Catch ex As Exception

            End Try
            Try
                ' The first row's destination is used for the whole sheet; with no rows this
                ' throws and all three cells stay empty.
                wh.Cells(10, "G").value = dt.Rows(0).Item("destino").ToString.Trim
                wh.Cells(32, "D").value = txtEmpresa.Text
                wh.Cells(32, "G").value = txtguia.Text
            Catch ex As Exception

            End Try
            Try
                ' The delivering and authorizing names come from registry settings, with
                ' placeholder defaults when unset.
                wh.Cells(39, "A").value = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
                wh.Cells(9, "B").value = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
                wh.Cells(39, "D").value = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
            Catch ex As Exception

            End Try

            ' With no rows, the date and item rows are skipped, but the sheet still goes into the
            ' PDF.
            If dt.Rows.Count = 0 Then Continue For
            Try
                wh.Cells(4, "J").value = dt.Rows(0).Item("fecha").ToString.Trim
            Catch ex As Exception
            End Try

            Dim i As Integer = 0
            Dim otro = dt.Rows.Count
            ' Ten rows per sheet: i runs from 10*cantfol to 10*cantfol+9, since cantfol*9+cantfol
            ' equals 10*cantfol, and lands on sheet rows 19 to 28. On the last sheet, indexes past
            ' the end throw inside the Try and leave rows blank.
            For i = cantfol * 9 + cantfol To cantfol * 9 + 9 + cantfol
                Try

                    ' Inventoried rows carry isnoinv "0" and always show quantity 1.
                    If dt.Rows(i).Item("isnoinv").ToString.Trim.Contains("0") Then
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "B").value = dt.Rows(i).Item("no_inventario").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "C").value = "1"
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "D").value = dt.Rows(i).Item("descripcion").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "E").value = dt.Rows(i).Item("marca").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "F").value = dt.Rows(i).Item("modelo").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "G").value = dt.Rows(i).Item("serie").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "H").value = "ALMACEN SISTEMAS"
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "I").value = dt.Rows(i).Item("destino").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "J").value = dt.Rows(i).Item("orden").ToString.Trim
                    Else


                        ' NI holds the inventory number of an item without inventory; the line is
                        ' written instead only if reading NI throws.
                        Try
                            wh.Cells(i + 19 - cantfol * 9 - cantfol, "B").value = dt.Rows(i).Item("NI").ToString.Trim
                        Catch ex As Exception
                            wh.Cells(i + 19 - cantfol * 9 - cantfol, "B").value = dt.Rows(i).Item("linea").ToString.Trim
                        End Try


                        ' Because of the union's column order, no_inventario holds this item's
                        ' quantity.
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "C").value = dt.Rows(i).Item("no_inventario").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "D").value = dt.Rows(i).Item("descripcion").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "E").value = dt.Rows(i).Item("marca").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "F").value = dt.Rows(i).Item("modelo").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "G").value = dt.Rows(i).Item("serie").ToString.Trim
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "H").value = "ALMACEN SISTEMAS"
                        ' tblnoinv rows have an empty destination, so the first row's destination
                        ' is shown.
                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "I").value = dt.Rows(0).Item("destino").ToString.Trim

                        wh.Cells(i + 19 - cantfol * 9 - cantfol, "J").value = dt.Rows(i).Item("orden").ToString.Trim
                    End If
                Catch ex As Exception

                End Try
            Next

            wh = wb.Worksheets(cantfol + 1)
            wh.Select()
            folio = folio
            folio = folio2
            Try
                ' Clears an old PDF with this name and makes sure the Folios folder exists before
                ' the export below.
                Dim archivo As String = "C:\ControlActivos\Folios\" & folio & "_" & cantfol.ToString & ".pdf"

                If File.Exists(archivo) Then
                    File.Delete(archivo)
                End If
                Dim folderPath As String = "C:\ControlActivos\Folios\"
                ' Si el directorio no existe, créalo
                If Not Directory.Exists(folderPath) Then
                    Directory.CreateDirectory(folderPath)
                End If
            Catch ex As Exception

            End Try

        Next
        Try
            ' Exports the whole workbook once, after all sheets are filled, and opens
            ' Folios-<folio>_0.pdf, folio being the SALA- form; any error here shows a single
            ' message.
            frmFolios.Pdf(wb, folio, "0")
            Process.Start("C:\ControlActivos\Folios\" & "Folios-" & folio & "_0" & ".pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try
    End Sub
    ''' <summary>
    ''' Opens a file with the program associated with its type; a missing file or a start failure is
    ''' only written to the console.
    ''' </summary>
    Sub OpenExcelFile(filePath As String)
        Try
            If File.Exists(filePath) Then
                Dim psi As New ProcessStartInfo(filePath) With {
                    .UseShellExecute = True ' Esto abre el archivo con la aplicación asociada predeterminada, que en este caso será Excel.
                }
                Process.Start(psi)
            Else
                Console.WriteLine("El archivo no existe en la ruta especificada.")
            End If
        Catch ex As Exception
            Console.WriteLine("Error al abrir el archivo: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the generated document from a fixed server address with a blocking GET, overwrites
    ''' C:\ControlActivos\inventario.xlsx and opens it. It returns True only for a success status; a
    ''' failure status or any exception returns False after a console message.
    ''' </summary>
    Function DownloadGeneratedFile() As Boolean
        Dim fileUrl As String = "http://servidor.example/refacciones/descargar.php?download=true"
        Dim filePath As String = "C:\ControlActivos\inventario.xlsx"

        Try
            Using client As New HttpClient()
                Dim response = client.GetAsync(fileUrl).Result
                If response.IsSuccessStatusCode Then
                    ' Lee el contenido del archivo como un array de bytes.
                    Dim fileBytes As Byte() = response.Content.ReadAsByteArrayAsync().Result
                    File.WriteAllBytes(filePath, fileBytes)
                    ' Imprime información sobre la ruta de descarga.
                    Console.WriteLine("Archivo descargado en: " & filePath)
                    ' Llama a la función OpenExcelFile con la ubicación del archivo descargado.
                    OpenExcelFile(filePath)
                    Return True ' Descarga exitosa.
                Else
                    Console.WriteLine("Error al descargar el archivo: " & response.StatusCode.ToString())
                    Return False
                End If
            End Using
        Catch ex As Exception
            Console.WriteLine("Error en la descarga: " & ex.Message)
            Return False ' Manejo de errores en la descarga.
        End Try
    End Function

    ''' <summary>
    ''' Saves the whole selection under one new folio, then offers printing and opens the mail form.
    ''' Order matters: the HTML rows are read from frmMovimientoSalas.Grid through pos before
    ''' frmMovimientoSalas.cargar reloads that grid. The folio must also be saved before
    ''' imprimesalida or GetDataFromSQLServer read it back.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As System.EventArgs) Handles tsbNuevo.Click
        ' When the selection spans several destinations and the company text does not qualify,
        ' nothing is saved and the form stays open.
        If dist Then
            If Not (txtEmpresa.Text.Contains("MUDANZ") Or txtEmpresa.Text.Contains("ENTREGA PER")) Then
                MessageBox.Show("La selección va dirigida a diferentes destinos, no puede mandarla con la empresa seleccionada")
                Exit Sub
            End If
        End If
        Dim tit = "Que tal buen dia, confirmo la recepcion de la siguiente guia: " & txtguia.Text & "<br>"
        Dim saluda = "Se envio el siguiente equipo, favor de confirmar de recibido:"
        Dim asunto = "Envio " & txtEmpresa.Text & " " & txtguia.Text
        ' tit is reset and from here on holds the HTML table used as the mail body; the header
        ' below defines the ten columns that cargarow fills.
        tit = ""
        tit = tit + "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
        tit = tit + " <tr>"
        tit = tit + " <th bgcolor=""#006600"">INVENTARIO</th>"
        tit = tit + " <th bgcolor=""#006600"">CANT</th>"
        tit = tit + " <th bgcolor=""#006600"">DESCRIPCION</th>"
        tit = tit + " <th bgcolor=""#006600"">MARCA</th>"
        tit = tit + " <th bgcolor=""#006600"">MODELO</th>"
        tit = tit + " <th bgcolor=""#006600"">SERIE</th>"
        tit = tit + " <th bgcolor=""#006600"">ORIGEN</th>"
        tit = tit + " <th bgcolor=""#006600"">DESTINO</th>"
        tit = tit + " <th bgcolor=""#006600"">OR</th>"
        tit = tit + " <th bgcolor=""#006600"">GUIA</th>"
        tit = tit + " </tr>"
        Me.Cursor = Cursors.WaitCursor
        Dim refs = multref.Split(",")
        Dim condi = multcond.Split(",")
        Dim destis = multdest.Split(",")
        Dim solici = multsol.Split(",")
        Dim posiciones = pos.Split(",")
        ' Every insert of this click shares folio MAX(folio)+1; if the query yields nothing
        ' numeric, Val returns 0 and the folio is 1.
        Dim nfols As Integer = Val(getdato("select MAX(folio) as dato from tblSalidas_salas", "dato")) + 1
        Dim cfol As Integer = 0
        Dim longfolios As Integer = refs.Length - 2
        pb.Value = 0
        ' The bar runs from 0 to longfolios, one step per part.
        pb.Maximum = longfolios
        pb.Value = 0
        Try
            Dim actualmet As String

            actualmet = pfExecQuery(actualiza, Nothing)
        Catch ex As Exception

        End Try

        ' Each pass reads index cfol of refs, condi, solici, destis and posiciones, so every list
        ' needs at least as many entries as multref.
        For cfol = 0 To longfolios
            idref = refs(cfol)
            idcond = condi(cfol)
            idsol = solici(cfol)
            iddest = destis(cfol)
            pb.Value = cfol
            Dim ssql As String = ""
            ssql = "  insert into tblSalidas_salas(idrefa,guia,idempresa,fecha,comentarios,motivo,idsolicitud,idcondicion_salida,iddestino,folio,iscancel)"
            ' Only the guide text is quote-escaped; the ids, company value and folio are inserted
            ' as numbers.
            ssql = ssql + " values(" & idref & ",'" & txtguia.Text.Replace("'", "''") & "'," & txtEmpresa.SelectedValue.ToString & "," & pfFechaSQL(Now) & ",'',''," & idsol & "," & idcond & "," & iddest & "," & nfols & ",0)"
            Dim arreglo As String = pfExecQuery(ssql, Nothing)
            ' A result of "0" from pfExecQuery counts as a failed insert: the user sees the part's
            ' inventory number, and the part is neither added to the mail table nor moved to state
            ' 6.
            If arreglo.Equals("0") Then
                Dim inv = cargainv(posiciones(cfol))
                MessageBox.Show("La refacción con inventario(" & inv & ") no se ha podido registrar la salida a sala, intente nuevamente, si el problema persiste comuníquese a soporte")
            Else
                tit = tit + cargarow(posiciones(cfol))
                ' A saved part gets estado_ref 6; the result of this update is not checked.
                ssql = "update tblrefacciones set estado_ref=6 where idrefacciones = " + idref
                arreglo = pfExecQuery(ssql, Nothing)
            End If
        Next
        Try
            ' Items without inventory are saved under the same folio; an error is shown, but the
            ' parts already saved stay.
            agreganuevos(nfols)
        Catch ex As Exception
            MessageBox.Show("Er: agregando nuevos " & ex.Message.ToString)
        End Try

        ' Reloads the source grid only after every row has been read from it.
        frmMovimientoSalas.cargar()
        tit = tit + masfilas + "</table>"
        Dim nombre_funcionario As String = ""
        Dim mail_funcionario As String = ""
        Dim puesto_funcionario As String = ""
        Try
            Dim fun_id = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            ' getdatos2 returns name, mail and position joined by "|"; a failure leaves the fields
            ' not yet assigned empty.
            Dim arreglo2 = getdatos2("select funNombre_Usuario, fun_mail,funPuesto   from tblFuncionarios where funId = " + fun_id, 3)
            Dim arreglo3 = arreglo2.Split("|")
            nombre_funcionario = arreglo3(0)
            mail_funcionario = arreglo3(1)
            puesto_funcionario = arreglo3(2)
        Catch ex As Exception

        End Try
        Dim ismx = "0"
        ' ismx defaults to "1" and formatosws to "0", so with no settings the Excel path through
        ' imprimesalida is taken.
        ismx = GetSetting("ControldeActivos", "General", "ismx", "1")
        Dim ws_formatos = "0"
        ws_formatos = GetSetting("ControldeActivos", "General", "formatosws", "0")

        Dim rInt As Integer
        rInt = MessageBox.Show("¿Desea imprimir el documento de salida?", "TortebexTrack Salidas a salas", MessageBoxButtons.YesNo)
        ' 6 is DialogResult.Yes.
        If rInt = 6 Then
            ' The tests use Contains, so a value such as "10" in formatosws still selects local
            ' printing.
            If ws_formatos.Contains("0") Then
                If ismx.Contains("1") Then
                    imprimesalida(nfols)
                Else
                    Call exportardocumento("")
                End If
            Else

                ' Obtén los datos de SQL Server
                Dim jsonData As String = GetDataFromSQLServer(nfols)

                ' Web path: the folio's rows go as JSON to the server, its reply is shown, and the
                ' file is downloaded unless the reply contains "error" in any case. The failure
                ' text from SendDataToWebService starts with "Error", so a failed post skips the
                ' download.
                If Not String.IsNullOrEmpty(jsonData) Then
                    ' Envía los datos al WebService PHP
                    Dim responseFromServer As String = SendDataToWebService(jsonData)

                    ' Imprime o maneja la respuesta del servidor
                    Console.WriteLine("Respuesta del servidor: " & responseFromServer)
                    MessageBox.Show(responseFromServer)
                    ' Llama a la función para intentar la descarga.
                    If Not responseFromServer.ToLower().Contains("error") Then
                        DownloadGeneratedFile()
                    End If

                Else
                    ' Manejar el caso en que no se obtuvieron datos de la consulta SQL.
                    Console.WriteLine("No se obtuvieron datos de la base de datos.")
                End If

            End If
        Else

        End If

        Dim referencias As String
        ' The address is taken from the request's idDestino (iddest, the last selected row's, as
        ' destin is), not looked up by destin, the site of the part's latest assignment.
        Dim correo_destino = getdato("select correo as dato from tblorigenes where idorigenes = " & Val(iddest), "dato")
        ' Spaces are removed and semicolons become commas, so "a; b" turns into "a,b".
        correo_destino = correo_destino.Replace(" ", "")
        correo_destino = correo_destino.Replace(";", ",")
        ' Opens the mail form with the subject, greeting and HTML table as an MDI child at this
        ' form's position; this form then closes.
        With frmmail_refacciones
            .iscod = True
            .asunto = asunto
            .para = correo_destino
            .saludo = saluda
            .mensaje = saluda
            .tabla = tit
            .MdiParent = frmPrincipalEx
            .Location = Me.Location
            .de = nombre_funcionario
            .nombre = mail_funcionario
            .puesto = puesto_funcionario
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub
    ' Función para obtener datos de la base de datos SQL Server.
    Function GetDataFromSQLServer(ByVal folio As String) As String
        ' Builds the same union as imprimesalida, adding the registry names as literal columns
        ' a39, b9 and d39, with quotes doubled, plus the condition name and folio. orden comes
        ' from the earliest-assigned request of each part.
        Dim refentrega = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA").Replace("'", "''")
        Dim refentrega2 = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA").Replace("'", "''")
        Dim refautoriza = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA").Replace("'", "''")
        ' Define tu consulta SQL aquí.
        Dim query As String = "SELECT INVENTARIO, CANT, DESCRIPCIÓN, MARCA, MODELO, SERIE, No_Empleado_Actual_Ubicacion_Origen, UBICACIÓN_DESTINO, ORDEN FROM Detalles"
        Dim sqlmaster = "    select no_inventario, tblrelacion.linea as linea,tblrelacion.descripcion,marca,modelo,serie,tblSalidas_salas.fecha,"
        sqlmaster = sqlmaster + "  nombre_origen as destino,  '0' as isnoinv,"
        sqlmaster = sqlmaster + " nombre_empresa_entrega,"
        sqlmaster = sqlmaster + " (select  top 1 tblSolicitudes_Ref.motivo as orden from tblSolicitudes_Ref where idRef_asignada = idrefacciones order by fecha_Asignacion) as orden,'' as NI "

        sqlmaster = sqlmaster + " , '" + refentrega + "' as a39, '" + refentrega2 + "' as b9, '" + refautoriza + "' as d39,nombre_condicion,tblSalidas_salas.folio as folio "
        sqlmaster = sqlmaster + " from tblRefacciones  "
        sqlmaster = sqlmaster + " inner join tblSalidas_salas on idrefa = idRefacciones "
        sqlmaster = sqlmaster + " inner join tblrelacion on idrelacion = idrel   "

        sqlmaster = sqlmaster + " inner join tblorigenes on idorigenes = tblSalidas_salas.iddestino "
        sqlmaster = sqlmaster + " inner join tblEmpresas_entrega on tblSalidas_salas.idempresa = idEmpresas_entrega "
        sqlmaster = sqlmaster + " inner join tblCondiciones on idcondiciones = idcondicion"

        sqlmaster = sqlmaster + " where tblSalidas_salas.folio = " & folio & " and isbaja<>1"
        sqlmaster = sqlmaster + "  union all"
        sqlmaster = sqlmaster + "  select CAST(cantidad AS VARCHAR(10)) as cantidad,Linea,Descripcion,Marca,Modelo,Serie,'' as fecha,'' as destino,'1' as isnoinv,'' as nombre_empresa_entrega,motivo as orden,inventario as NI , '" + refentrega + "' as a39, '" + refentrega2 + "' as b9, '" + refautoriza + "' as d39, '' as nombre_condicion,Folio_n as folio   from tblnoinv where Folio_n = " & folio
        query = sqlmaster
        Dim dataList As New List(Of Dictionary(Of String, Object))()

        ' Configura una conexión a SQL Server y ejecuta la consulta.
        Dim conng = pfAbrirConexionEx()
        ' Opened outside the Try, so a connection failure reaches the caller; once open, the
        ' connection is closed in Finally.
        conng.Open()

        Try
            Using command As New SqlCommand(query, conng)
                Using reader As SqlDataReader = command.ExecuteReader()
                    While reader.Read()
                        ' Each row becomes a dictionary with fixed keys. CANT is "1" for
                        ' inventoried rows and otherwise the no_inventario column, which carries
                        ' the quantity in the tblnoinv branch.
                        Dim rowData As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                        {"INVENTARIO", reader("no_inventario").ToString()},
                        {"CANT", If(reader("isnoinv").ToString().Trim().Contains("0"), "1", reader("no_inventario").ToString())},
                        {"DESCRIPCIÓN", reader("descripcion").ToString()},
                        {"MARCA", reader("marca").ToString()},
                        {"MODELO", reader("modelo").ToString()},
                        {"SERIE", reader("serie").ToString()},
                        {"No_Empleado_Actual_Ubicacion_Origen", reader("nombre_empresa_entrega").ToString()},
                        {"UBICACIÓN_DESTINO", reader("destino").ToString()},
                        {"ORDEN", reader("orden").ToString()},
                        {"a39", reader("a39").ToString()},
                        {"d39", reader("d39").ToString()},
                        {"b9", reader("b9").ToString()},
                        {"nombre_condicion", reader("nombre_condicion").ToString()},
                        {"fecha", reader("fecha").ToString()},
                        {"folio", reader("folio").ToString()}
                    }
                        dataList.Add(rowData)
                    End While
                End Using
            End Using

            ' Convierte la lista de datos en formato JSON.
            Return JsonConvert.SerializeObject(dataList)
        Catch ex As Exception
            ' Maneja errores de consulta SQL.
            Console.WriteLine("Error en la consulta SQL: " & ex.Message)
            ' An empty string tells tsbNuevo_Click that no data was obtained, so nothing is
            ' posted.
            Return String.Empty
        Finally
            conng.Close()
        End Try
    End Function
    ' Función para enviar datos al WebService PHP.
    Function SendDataToWebService(ByVal jsonData As String) As String
        ' Posts the JSON as UTF-8 application/json with a blocking call and returns the reply body
        ' whatever the status code. An exception returns a text starting with "Error en la
        ' solicitud HTTP", which makes the caller skip the download.
        Dim url As String = "http://servidor.example/refacciones/salas.php"
        Dim client As New HttpClient()
        Dim content As New StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

        Try
            ' Realiza una solicitud POST al WebService PHP.
            Dim response As HttpResponseMessage = client.PostAsync(url, content).Result
            Return response.Content.ReadAsStringAsync().Result
        Catch ex As Exception
            ' Maneja errores de solicitud HTTP.
            Return "Error en la solicitud HTTP: " & ex.Message
        Finally
            content.Dispose()
            client.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Inserts one tblnoinv row per record of addfilas under the given folio.
    ''' "2@L1@Desc@Br@Mo@S1@Mot@I9{" splits into that record and an empty tail, so longfolios is 0
    ''' and one row is saved. A record with fewer than eight fields throws, which ends the loop
    ''' after the rows already saved.
    ''' </summary>
    Private Sub agreganuevos(ByVal folio As String)
        Dim nuevos = addfilas.Split("{")
        Dim cfol As Integer = 0
        Dim longfolios As Integer = nuevos.Length - 2
        Dim ssql2 As String = ""
        For cfol = 0 To longfolios

            Dim vale = nuevos(cfol).Split("@")
            ssql2 = "insert into tblnoinv(Cantidad,Linea,Descripcion,Marca,Modelo,Serie,Motivo,Folio_n,fecha,inventario)"
            ' Text fields are quote-escaped, while the quantity in vale(0) and the folio go in as
            ' numbers.
            ssql2 = ssql2 + " values (" + vale(0) + ",'" + vale(1).Replace("'", "''") + "','" + vale(2).Replace("'", "''") + "','" + vale(3).Replace("'", "''") + "','" + vale(4).Replace("'", "''") + "','" + vale(5).Replace("'", "''") + "','" + vale(6).Replace("'", "''") + "'," + folio + "," + pfFechaSQL(Now) + ",'" + vale(7).Replace("'", "''") + "')"
            ' The result of each insert is not checked.
            ssql2 = pfExecQuery(ssql2, Nothing)
        Next
    End Sub


    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub txtEmpresa_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub GroupBox6_Enter(sender As Object, e As EventArgs) Handles GroupBox6.Enter

    End Sub

    ''' <summary>
    ''' Resets the progress bar, where setting Maximum to -1 for an empty multref throws and is
    ''' ignored, then requires a guide before opening frmagregacolumna.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim refs = multref.Split(",")

        Try
            Dim longfolios As Integer = refs.Length - 2
            pb.Value = 0
            pb.Maximum = longfolios
            pb.Value = 0
        Catch ex As Exception

        End Try
        If txtguia.Text.Length <= 0 Then
            MessageBox.Show("Debe ingresar antes el número de guía")
        Else
            ' Locking txtguia keeps the guide handed to frmagregacolumna the same as the one
            ' tsbNuevo_Click later saves with the parts.
            txtguia.Enabled = False
            With frmagregacolumna
                .destino = destin
                .guia_ = txtguia.Text

                ' Make it an MDI child
                .MdiParent = frmPrincipalEx
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
            End With

        End If
    End Sub
End Class
