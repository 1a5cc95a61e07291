' Fills a combo with the folios whose tblES rows have Factura = 1, iscancelado = 0 and isfacturado
' = 0, shows the items recorded under a chosen folio, and sets isfacturado = 1 for that folio. A
' folio reaches the grid by one of three routes: picking it in the combo (tblBien, then
' tblBienBaja if nothing matches), typing it and pressing cmdBusquedaNext (the same fallback, with
' three status columns and row colours), or typing it and pressing Button2 (tblBienBaja only).
' Each route sends its SQL through lfCargarGrid, which rebuilds the grid and the total label, and
' stores the folio in foliosel. tsbModificar then updates whichever folio foliosel last held and
' reloads the combo.
Imports System.Data.SqlClient
Public Class frmFoliosFacturados
    ''' <summary>
    ''' Folio text used by the update in tsbModificar_Click. It is written by the combo handler and
    ''' by both TextBox1 searches, so the update always targets the most recent lookup from any of
    ''' those routes. It is Nothing until the first lookup.
    ''' </summary>
    Dim foliosel As String
    Private Sub frmFoliosFacturados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Maximized
        cargacombo()

    End Sub
    ''' <summary>
    ''' Reloads the combo's folio list. It runs at load and after each update, so a folio that has
    ''' just been set to isfacturado = 1 no longer matches the filter and drops out of the list.
    ''' </summary>
    Private Sub cargacombo()
        Dim consulta = "  select distinct Folio from tblES "
        consulta = consulta & " INNER JOIN tblTipoSalida on tblES.idTipoSalida = tblTipoSalida.idTipoSalida "
        consulta = consulta & " where Factura = 1 and iscancelado = 0 and isfacturado = 0"
        ' Passes the query and the column name Folio to lfCargarCatalogoCon. DISTINCT keeps a
        ' folio that spans several tblES rows to a single entry.
        Call lfCargarCatalogoCon(txtFolios, consulta, "Folio")
    End Sub
    ''' <summary>
    ''' Same query as cargagrid, but read from tblBienBaja. txtFolios_SelectedValueChanged calls it
    ''' only when cargagrid finds no rows.
    ''' </summary>
    Private Sub cargagrid2()
        Dim consulta = ""
        consulta = consulta & " SELECT "
        consulta = consulta & " [bieIdBien]"
        consulta = consulta & " ,[bieC_Serie] AS Serie"
        consulta = consulta & " ,[bieF_Tag] as TAG"
        consulta = consulta & " ,[NombreDescripcion]"

        consulta = consulta & " ,[NombreModelo]"
        consulta = consulta & " ,[NombreMarca]"
        ' UNS and UNE are the two extra joins of tblUnidadNegocio below. Neither NombreUN is
        ' aliased here, so when the DataTable is filled the second column gets a numbered name
        ' (NombreUN1). The result has 19 columns.
        consulta = consulta & " ,UNS.NombreUN"
        consulta = consulta & " ,UNE.NombreUN"
        consulta = consulta & " ,[idResponsable]"
        consulta = consulta & " ,TipoSalida"
        consulta = consulta & " ,[funNo_Empleado]"
        consulta = consulta & " ,[funNombre_Usuario]"

        consulta = consulta & " ,[funPuesto]"
        consulta = consulta & " ,[funExtension]"
        consulta = consulta & " ,[feReg]"
        consulta = consulta & " ,[fePendiente]"

        consulta = consulta & " ,[feTransito]"
        consulta = consulta & " ,[feCompleto]"
        consulta = consulta & " ,[fePermisoProv]"
        consulta = consulta & " FROM [tblBienBaja]"
        consulta = consulta & " INNER JOIN tblTipoActivo"
        consulta = consulta & " on tblBienBaja.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        consulta = consulta & " INNER JOIN tblClaseActivo"
        consulta = consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        consulta = consulta & " INNER JOIN tblArea"
        consulta = consulta & " on tblBienBaja.bieF_Area = tblArea.idArea"

        consulta = consulta & " INNER JOIN tblPiso"
        consulta = consulta & " on tblBienBaja.bieF_Piso = tblPiso.idPiso"

        consulta = consulta & " INNER JOIN tblEdificio"
        consulta = consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        consulta = consulta & " INNER JOIN tblUbicacion"
        consulta = consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        consulta = consulta & " INNER JOIN tblRegion"
        consulta = consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"

        consulta = consulta & " INNER JOIN tblCentroCostos"
        consulta = consulta & " on tblBienBaja.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        consulta = consulta & " INNER JOIN tblUnidadNegocio"
        consulta = consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        consulta = consulta & " INNER JOIN tblEmpresa"
        consulta = consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        consulta = consulta & " INNER JOIN tblEstacion"
        consulta = consulta & " on tblBienBaja.bieF_No_Estacion = tblEstacion.idEstacion"

        consulta = consulta & " INNER JOIN tblDescripcion"
        consulta = consulta & " on tblBienBaja.bieF_Descripcion = tblDescripcion.idDescripcion"

        consulta = consulta & " INNER JOIN tblModelo"
        consulta = consulta & " on tblBienBaja.bieF_Modelo = tblModelo.idModelo"

        consulta = consulta & " INNER JOIN tblMarca"
        consulta = consulta & " on tblMarca.idMarca = tblBienBaja.bieF_Marca"

        consulta = consulta & " INNER JOIN tblTipoPropiedad"
        consulta = consulta & " on tblBienBaja.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        consulta = consulta & " INNER JOIN tblES"
        consulta = consulta & " on tblBienBaja.bieIDBien = tblES.idBien"

        consulta = consulta & " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        consulta = consulta & " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"

        ' tblUnidadNegocio is already joined through tblCentroCostos, so these two copies need the
        ' aliases UNS (on IDuns) and UNE (on IDunE). Every join in this query is INNER, so an item
        ' with no match in any one of these tables is left out of the grid.
        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        ' The combo text is written into the SQL as a bare literal, which suits a numeric folio.
        ' If the text is empty, the statement ends at "Folio =", the server rejects it, and
        ' lfCargarGrid shows the error message.
        consulta = consulta & " where Folio = " & txtFolios.Text & " "


        Call lfCargarGrid(consulta)
    End Sub
    ''' <summary>
    ''' Loads the items under the combo's folio from tblBien. The joins and the 19-column list match
    ''' cargagrid2, so the grid layout is the same whichever table answers.
    ''' </summary>
    Private Sub cargagrid()
        Dim consulta = ""
        consulta = consulta & " SELECT "
        consulta = consulta & " [bieIdBien]"
        consulta = consulta & " ,[bieC_Serie] AS Serie"
        consulta = consulta & " ,[bieF_Tag] as TAG"
        consulta = consulta & " ,[NombreDescripcion]"

        consulta = consulta & " ,[NombreModelo]"
        consulta = consulta & " ,[NombreMarca]"
        consulta = consulta & " ,UNS.NombreUN"
        consulta = consulta & " ,UNE.NombreUN"
        consulta = consulta & " ,[idResponsable]"
        consulta = consulta & " ,TipoSalida"
        consulta = consulta & " ,[funNo_Empleado]"
        consulta = consulta & " ,[funNombre_Usuario]"

        consulta = consulta & " ,[funPuesto]"
        consulta = consulta & " ,[funExtension]"
        consulta = consulta & " ,[feReg]"
        consulta = consulta & " ,[fePendiente]"

        consulta = consulta & " ,[feTransito]"
        consulta = consulta & " ,[feCompleto]"
        consulta = consulta & " ,[fePermisoProv]"
        consulta = consulta & " FROM [tblBien]"
        consulta = consulta & " INNER JOIN tblTipoActivo"
        consulta = consulta & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        consulta = consulta & " INNER JOIN tblClaseActivo"
        consulta = consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        consulta = consulta & " INNER JOIN tblArea"
        consulta = consulta & " on tblBien.bieF_Area = tblArea.idArea"

        consulta = consulta & " INNER JOIN tblPiso"
        consulta = consulta & " on tblBien.bieF_Piso = tblPiso.idPiso"

        consulta = consulta & " INNER JOIN tblEdificio"
        consulta = consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        consulta = consulta & " INNER JOIN tblUbicacion"
        consulta = consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        consulta = consulta & " INNER JOIN tblRegion"
        consulta = consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"

        consulta = consulta & " INNER JOIN tblCentroCostos"
        consulta = consulta & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        consulta = consulta & " INNER JOIN tblUnidadNegocio"
        consulta = consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        consulta = consulta & " INNER JOIN tblEmpresa"
        consulta = consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        consulta = consulta & " INNER JOIN tblEstacion"
        consulta = consulta & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        consulta = consulta & " INNER JOIN tblDescripcion"
        consulta = consulta & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        consulta = consulta & " INNER JOIN tblModelo"
        consulta = consulta & " on tblBien.bieF_Modelo = tblModelo.idModelo"

        consulta = consulta & " INNER JOIN tblMarca"
        consulta = consulta & " on tblMarca.idMarca = tblBien.bieF_Marca"

        consulta = consulta & " INNER JOIN tblTipoPropiedad"
        consulta = consulta & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        consulta = consulta & " INNER JOIN tblES"
        consulta = consulta & " on tblBien.bieIDBien = tblES.idBien"

        consulta = consulta & " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        consulta = consulta & " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"

        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        consulta = consulta & " where Folio = " & txtFolios.Text & " "

        Call lfCargarGrid(consulta)
    End Sub

    ''' <summary>
    ''' Runs any SELECT and puts its result in Grid, replacing the columns as well as the rows. It
    ''' also updates lblTotal. Every loader and search in the form depends on it.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String)
        Dim strSQL As String
        Dim cnnDatos As SqlConnection
        Dim dadDatos As SqlDataAdapter
        Dim dstDatos As DataSet

        strSQL = consulta 'Definimos la consulta SQL

        'Establecemos la conexión
        cnnDatos = pfAbrirConexionEx()
        ' The connection comes from pfAbrirConexionEx. Only the adapter is disposed in the Finally
        ' block below.
        dadDatos = New SqlDataAdapter(strSQL, cnnDatos)
        dstDatos = New DataSet

        ' Manejo de errores
        Try
            ' Fill runs before the grid is touched. If the query fails, the catch shows the
            ' message and the grid and label keep the previous result, so any row-count test or
            ' colour loop the caller runs next works on that older result.
            dadDatos.Fill(dstDatos, "BienCon")

            ' Clearing first lets the grid generate columns from the new table only; the colour
            ' loops read columns by position and rely on this query's column order.
            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Grid.Columns.Clear()

            Grid.DataSource = dstDatos.Tables("BienCon")
            Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

            ' Takes one off Rows.Count for the grid's trailing new-entry row. For example, 5
            ' result rows plus that row give Rows.Count = 6 and "Total: 5". The same minus-one
            ' test appears in the callers as their "no rows" check.
            lblTotal.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString

        Catch err As Exception
            MessageBox.Show(err.Message)
        Finally
            dadDatos.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Searches tblBien first and uses tblBienBaja only when that search returns nothing. The folio
    ''' is stored after loading, so tsbModificar uses the folio that was chosen here.
    ''' </summary>
    Private Sub txtFolios_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtFolios.SelectedValueChanged

        cargagrid()
        ' Zero means only the new-entry row is present. If cargagrid failed, this count reflects
        ' the previous grid rather than an empty result.
        If Val(Grid.Rows.Count - 1) = 0 Then
            cargagrid2()
        End If

        foliosel = txtFolios.Text

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Sets isfacturado = 1 on every tblES row carrying foliosel, then refreshes the combo.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click

        Dim consulta As String = ""

        ' foliosel goes in as a bare literal, like the grid queries. Because it may have come from
        ' TextBox1 rather than the combo, the folio updated here can differ from the one shown in
        ' txtFolios.
        consulta = "Update tblES SET isfacturado = 1 where Folio = " & foliosel

        Try

            ' The result of pfExecQuery is only stored. The confirmation message is shown whenever
            ' the call returns without raising an exception.
            consulta = CStr(pfExecQuery(consulta, Nothing))
            MessageBox.Show("folio Facturado")
            consulta.Contains("0")


        Catch ex As Exception
            MessageBox.Show("Error al insertar permiso")
        End Try

        ' Runs whether or not the update succeeded, so the combo always reflects the current
        ' isfacturado values.
        cargacombo()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the folio typed in TextBox1, first in tblBien and then, if nothing is found, in
    ''' tblBienBaja. It then colours each row by its status flags.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click

        Dim consulta As String = ""

        ' Val reads only the leading number and the result is printed with a period decimal point.
        ' "123abc" becomes "123", "1,234" becomes "1", and an empty box becomes "0". The value
        ' written into the SQL is therefore always numeric text.
        foliosel = Val(TextBox1.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        consulta = consulta & " SELECT "
        consulta = consulta & " [bieIdBien]"
        consulta = consulta & " ,[bieC_Serie] AS Serie"
        consulta = consulta & " ,[bieF_Tag] as TAG"
        consulta = consulta & " ,[NombreDescripcion]"

        consulta = consulta & " ,[NombreModelo]"
        consulta = consulta & " ,[NombreMarca]"
        ' Unlike cargagrid, the two unit-name columns are aliased, so their names are distinct.
        consulta = consulta & " ,UNS.NombreUN as UN_Salida"
        consulta = consulta & " ,UNE.NombreUN as UN_Entrada"
        consulta = consulta & " ,[idResponsable]"
        consulta = consulta & " ,TipoSalida"
        consulta = consulta & " ,[funNo_Empleado]"
        consulta = consulta & " ,[funNombre_Usuario]"

        consulta = consulta & " ,[funPuesto]"
        consulta = consulta & " ,[funExtension]"
        consulta = consulta & " ,[feReg]"
        consulta = consulta & " ,[fePendiente]"

        consulta = consulta & " ,[feTransito]"
        consulta = consulta & " ,[feCompleto]"
        consulta = consulta & " ,[fePermisoProv]"
        ' These three flags are appended last, which puts Factura at index 19, iscancelado at 20
        ' and isfacturado at 21. The colour tests below read those indexes.
        consulta = consulta & " ,[Factura]"
        consulta = consulta & " ,[iscancelado]"
        consulta = consulta & " ,[isfacturado]"
        consulta = consulta & " FROM [tblBien]"
        consulta = consulta & " INNER JOIN tblTipoActivo"
        consulta = consulta & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        consulta = consulta & " INNER JOIN tblClaseActivo"
        consulta = consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        consulta = consulta & " INNER JOIN tblArea"
        consulta = consulta & " on tblBien.bieF_Area = tblArea.idArea"

        consulta = consulta & " INNER JOIN tblPiso"
        consulta = consulta & " on tblBien.bieF_Piso = tblPiso.idPiso"

        consulta = consulta & " INNER JOIN tblEdificio"
        consulta = consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        consulta = consulta & " INNER JOIN tblUbicacion"
        consulta = consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        consulta = consulta & " INNER JOIN tblRegion"
        consulta = consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"

        consulta = consulta & " INNER JOIN tblCentroCostos"
        consulta = consulta & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        consulta = consulta & " INNER JOIN tblUnidadNegocio"
        consulta = consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        consulta = consulta & " INNER JOIN tblEmpresa"
        consulta = consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        consulta = consulta & " INNER JOIN tblEstacion"
        consulta = consulta & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        consulta = consulta & " INNER JOIN tblDescripcion"
        consulta = consulta & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        consulta = consulta & " INNER JOIN tblModelo"
        consulta = consulta & " on tblBien.bieF_Modelo = tblModelo.idModelo"

        consulta = consulta & " INNER JOIN tblMarca"
        consulta = consulta & " on tblMarca.idMarca = tblBien.bieF_Marca"

        consulta = consulta & " INNER JOIN tblTipoPropiedad"
        consulta = consulta & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        consulta = consulta & " INNER JOIN tblES"
        consulta = consulta & " on tblBien.bieIDBien = tblES.idBien"

        consulta = consulta & " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        consulta = consulta & " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"

        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        consulta = consulta & " where Folio = " & foliosel & ""

        Call lfCargarGrid(consulta)
        ' Zero means tblBien had no rows for this folio (only the new-entry row remains), so the
        ' same statement is run again against tblBienBaja.
        If Grid.Rows.Count - 1 = 0 Then
            ' Replace changes every occurrence of the case-sensitive text tblBien, both in the
            ' FROM clause and in each tblBien.column reference. The result is therefore the same
            ' query aimed at tblBienBaja, with no column names affected.
            consulta = consulta.Replace("tblBien", "tblBienBaja")
            Call lfCargarGrid(consulta)
        End If
        Dim i As Integer = 0
        ' The loop also covers the trailing new-entry row. Its Value is Nothing, so ToString
        ' raises and the empty Catch moves on, leaving that row uncoloured.
        For i = 0 To Grid.RowCount - 1 Step 1
            Try
                ' The tests match the text of each value. A Boolean cell prints True or False,
                ' which upper-cases to TRUE or FALSE, so "TR" matches a set flag and "FA" matches
                ' a cleared one. A DBNull cell prints as empty text and matches neither.
                If Grid.Item(20, i).Value.ToString.Trim.ToUpper.Contains("TR") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    Continue For
                End If
                ' Priority is: iscancelado set gives red; otherwise Factura cleared gives yellow;
                ' otherwise isfacturado set gives green. A row with none of these (Factura set,
                ' not cancelled, not invoiced) turns blue.
                If Grid.Item(19, i).Value.ToString.Trim.ToUpper.Contains("FA") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                    Continue For
                End If
                ' Reached only for rows that are not cancelled and have Factura set. Such a row is
                ' green when already invoiced and blue when it still awaits invoicing.
                If Grid.Item(21, i).Value.ToString.Trim.ToUpper.Contains("TR") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Green
                    Continue For
                End If
                Grid.Rows(i).DefaultCellStyle.BackColor = Color.Blue
            Catch ex As Exception
            End Try

        Next
    End Sub

    ''' <summary>
    ''' Reapplies the same colour rules to whatever the grid currently shows. After a combo load the
    ''' grid has only 19 columns, so index 20 raises for each row, the Catch skips it, and no row
    ''' changes colour.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer = 0
        For i = 0 To Grid.RowCount - 1 Step 1
            Try
                If Grid.Item(20, i).Value.ToString.Trim.ToUpper.Contains("TR") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    Continue For
                End If
                If Grid.Item(19, i).Value.ToString.Trim.ToUpper.Contains("FA") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                    Continue For
                End If
                ' An If/Else rather than Continue For, but the outcome matches the other loops:
                ' green for invoiced, blue otherwise.
                If Grid.Item(21, i).Value.ToString.Trim.ToUpper.Contains("TR") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Green
                Else
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Blue
                End If
            Catch ex As Exception
            End Try

        Next
    End Sub

    ''' <summary>
    ''' Looks up the TextBox1 folio in tblBienBaja only, with no tblBien attempt. It uses the same
    ''' 22-column layout and colours as cmdBusquedaNext.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim consulta As String = ""

        ' Same Val conversion as cmdBusquedaNext, so foliosel holds numeric text. A later
        ' tsbModificar click updates this folio.
        foliosel = Val(TextBox1.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        consulta = consulta & " SELECT "
        consulta = consulta & " [bieIdBien]"
        consulta = consulta & " ,[bieC_Serie] AS Serie"
        consulta = consulta & " ,[bieF_Tag] as TAG"
        consulta = consulta & " ,[NombreDescripcion]"

        consulta = consulta & " ,[NombreModelo]"
        consulta = consulta & " ,[NombreMarca]"
        consulta = consulta & " ,UNS.NombreUN as UN_Salida"
        consulta = consulta & " ,UNE.NombreUN as UN_Entrada"
        consulta = consulta & " ,[idResponsable]"
        consulta = consulta & " ,TipoSalida"
        consulta = consulta & " ,[funNo_Empleado]"
        consulta = consulta & " ,[funNombre_Usuario]"

        consulta = consulta & " ,[funPuesto]"
        consulta = consulta & " ,[funExtension]"
        consulta = consulta & " ,[feReg]"
        consulta = consulta & " ,[fePendiente]"

        consulta = consulta & " ,[feTransito]"
        consulta = consulta & " ,[feCompleto]"
        consulta = consulta & " ,[fePermisoProv]"
        consulta = consulta & " ,[Factura]"
        consulta = consulta & " ,[iscancelado]"
        consulta = consulta & " ,[isfacturado]"
        consulta = consulta & " FROM [tblBienBaja]"
        consulta = consulta & " INNER JOIN tblTipoActivo"
        consulta = consulta & " on tblBienBaja.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        consulta = consulta & " INNER JOIN tblClaseActivo"
        consulta = consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        consulta = consulta & " INNER JOIN tblArea"
        consulta = consulta & " on tblBienBaja.bieF_Area = tblArea.idArea"

        consulta = consulta & " INNER JOIN tblPiso"
        consulta = consulta & " on tblBienBaja.bieF_Piso = tblPiso.idPiso"

        consulta = consulta & " INNER JOIN tblEdificio"
        consulta = consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        consulta = consulta & " INNER JOIN tblUbicacion"
        consulta = consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        consulta = consulta & " INNER JOIN tblRegion"
        consulta = consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"

        consulta = consulta & " INNER JOIN tblCentroCostos"
        consulta = consulta & " on tblBienBaja.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        consulta = consulta & " INNER JOIN tblUnidadNegocio"
        consulta = consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        consulta = consulta & " INNER JOIN tblEmpresa"
        consulta = consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        consulta = consulta & " INNER JOIN tblEstacion"
        consulta = consulta & " on tblBienBaja.bieF_No_Estacion = tblEstacion.idEstacion"

        consulta = consulta & " INNER JOIN tblDescripcion"
        consulta = consulta & " on tblBienBaja.bieF_Descripcion = tblDescripcion.idDescripcion"

        consulta = consulta & " INNER JOIN tblModelo"
        consulta = consulta & " on tblBienBaja.bieF_Modelo = tblModelo.idModelo"

        consulta = consulta & " INNER JOIN tblMarca"
        consulta = consulta & " on tblMarca.idMarca = tblBienBaja.bieF_Marca"

        consulta = consulta & " INNER JOIN tblTipoPropiedad"
        consulta = consulta & " on tblBienBaja.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        consulta = consulta & " INNER JOIN tblES"
        consulta = consulta & " on tblBienBaja.bieIDBien = tblES.idBien"

        consulta = consulta & " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        consulta = consulta & " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"

        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        consulta = consulta & " where Folio = " & foliosel & ""


        ' If this returns no rows, there is no fallback: the grid is left with just the new-entry
        ' row and the colour loop below only reaches that row.
        Call lfCargarGrid(consulta)
        Dim i As Integer = 0
        For i = 0 To Grid.RowCount - 1 Step 1
            Try
                ' The same index-based rules as cmdBusquedaNext: 20 is iscancelado, 19 is Factura
                ' and 21 is isfacturado, checked in that order.
                If Grid.Item(20, i).Value.ToString.Trim.ToUpper.Contains("TR") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    Continue For
                End If
                If Grid.Item(19, i).Value.ToString.Trim.ToUpper.Contains("FA") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                    Continue For
                End If
                If Grid.Item(21, i).Value.ToString.Trim.ToUpper.Contains("TR") Then
                    Grid.Rows(i).DefaultCellStyle.BackColor = Color.Green
                    Continue For
                End If
                Grid.Rows(i).DefaultCellStyle.BackColor = Color.Blue
            Catch ex As Exception
            End Try

        Next
    End Sub
End Class
