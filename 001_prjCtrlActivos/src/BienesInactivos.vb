' Lists the deactivated assets in tblBienBaja for the business unit stored in the registry
' settings, with column search, export to an Excel XML file, folio reprint and deletion. Loading
' fills the grid through cargagrid, which then fills the column combo; a grid cell click puts its
' column header in that combo, and the search button maps that text back to a source column to
' build a filtered query. Entering a row stores that row's folio and asset id in form fields,
' which the print and delete buttons then use. Both the listing and the search add the same unit
' condition, plus the condition text from frmBienesEx.getids when the user's profile has asset
' types assigned. The delete button is shown only to profiles whose name contains MASTER, and a
' delete reloads the listing.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class BienesInactivos
    ''' <summary>
    ''' Source of the SqlConnection used by each query here; every query takes its connection from
    ''' CadenaSQL and closes it when done.
    ''' </summary>
    Dim AccesoSQL As New AccesoBD
    ''' <summary>
    ''' Header text of the last clicked grid column, copied into the search combo.
    ''' </summary>
    Dim colsel As String = ""
    ''' <summary>
    ''' Export path, set by the export button before ExportToExcel writes to it.
    ''' </summary>
    Dim Flnm As String
    ''' <summary>
    ''' Trimmed folio of the row last entered; it is what the print button passes on, and an empty
    ''' value disables that button.
    ''' </summary>
    Dim lastfol As String = ""
    ''' <summary>
    ''' bieIdBien of the row last entered; it is set to "-1" before each read, so a failed read
    ''' leaves a value containing "-", which the delete refuses.
    ''' </summary>
    Dim idbien As String = ""
    Private Sub BienesInactivos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid must be filled first, because the total and the column combo are both taken
        ' from it.
        Call cargagrid()
        ' The count leaves out one row; the export loop likewise stops before the grid's last row.
        lblTot.Text = "Total: " & dgrdBienes.Rows.Count - 1
        Dim Unidad As String = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        Dim idUser As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        ' Reads the user's profile name for this unit; lfDatoUsuario returns "" when there is
        ' none, so the delete button stays hidden.
        Dim _rstemp As String = lfDatoUsuario("SELECT tblPerfiles.Nombre as dato FROM tblUsuarios inner join tblPerfiles on tblPerfiles.idPerfil = tblUsuarios.idperfil where usuIdFunc=@idUser and idUnidadNegocio=@unidad", idUser, Unidad)

        ' ToUpper makes the test case-insensitive, so a profile named "Master Admin" also shows
        ' the delete button.
        If _rstemp.ToUpper.Contains("MASTER") Then
            tsbEliminar.Visible = True
        Else
            tsbEliminar.Visible = False
        End If

    End Sub
    Private Function lfDatoUsuario(ByVal sql As String, ByVal idUser As String, ByVal Unidad As String) As String
        Dim cn As SqlClient.SqlConnection = AccesoSQL.CadenaSQL()
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
            cmd.Parameters.AddWithValue("@idUser", idUser)
            cmd.Parameters.AddWithValue("@unidad", Unidad)
            Try
                cmd.Connection.Open()
                Dim r As Object = cmd.ExecuteScalar()
                If r Is Nothing OrElse IsDBNull(r) Then Return ""
                Return r.ToString
            Finally
                cmd.Connection.Close()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Fills the search combo with the grid's column headers, starting at column 1 so that the id
    ''' column is skipped, and leaving out any column titled "Restringido". Each item keeps its grid
    ''' column index as item data via VB6.SetItemData.
    ''' </summary>
    Private Sub lfCargarComboColumnas()
        Dim i As Integer
        Dim _SelectedTitle As String

        'Carga del Combo de Columnas
        For i = 1 To dgrdBienes.ColumnCount - 1
            'Obtiene el texto de la Cabecera
            _SelectedTitle = dgrdBienes.Columns(i).HeaderText

            'Si lleva (SAP) o (SOL) este lo eliminamos para dejarlo solo
            If InStr(_SelectedTitle, " (") Then
                ' Cuts the title at the first " (", so "Serie (SAP)" becomes "Serie"; InStr
                ' returns 0 when the text is absent, which the If treats as False.
                _SelectedTitle = Microsoft.VisualBasic.Left(_SelectedTitle, InStr(_SelectedTitle, " (") - 1)
            End If

            If _SelectedTitle <> "Restringido" Then
                'Carga el combo
                Dim intComboIndex As Integer = cboFiltroColumna.Items.Add(_SelectedTitle)

                'Carga en el combo la columna
                VB6.SetItemData(cboFiltroColumna, intComboIndex, i)
            End If

        Next i
    End Sub
    ''' <summary>
    ''' Builds the full listing of deactivated assets with display aliases, runs it and binds the
    ''' result to the grid, then rebuilds the column combo from the new headers. Called on load and
    ''' after a delete.
    ''' </summary>
    Private Sub cargagrid()
        Dim _sql As String = ""
        _sql = ""
        _sql = _sql & " SELECT "
        _sql = _sql & " [bieIdBien]"
        _sql = _sql & " ,'BAJA' as Estatus"
        ' Latest folio per asset: the highest Folio in tblES for this bieIdBien that has a
        ' matching exit type, or NULL when the asset has none.
        _sql = _sql & " ,(SELECT TOP 1 [Folio] FROM [tblES] inner join tblTipoSalida on tblTipoSalida .idTipoSalida = tblES.idTipoSalida where idBien = bieIdBien order by Folio Desc) as Folio"

        _sql = _sql & " ,[bieF_Tag] as TAG"
        _sql = _sql & " ,[bieF_Placa_Anterior] as TagAnterior"
        _sql = _sql & " ,SOC_SAP as SOC_SAP"
        _sql = _sql & " ,bieC_No_Activo_SOLOMON as No_Activo_SAP"
        _sql = _sql & " ,CONVERT(DATE, bieC_Fecha_Adquisicion) AS FECHA_ADQUISICION"
        _sql = _sql & " ,bieC_MOI as MOI"
        _sql = _sql & " ,[NombreDescripcion] as Descripcion"
        _sql = _sql & " ,[NombreMarca] as Marca"
        _sql = _sql & " ,[NombreModelo] as Modelo"
        _sql = _sql & " ,[bieC_Serie] AS Serie"
        _sql = _sql & " , bieF_OrdenCompra as OrdenCompra"
        _sql = _sql & " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        _sql = _sql & " ,NombreEmpresa as Empresa"
        _sql = _sql & " ,NombreUN as UnidadNegocio"
        _sql = _sql & " ,[NombreEdificio] as Edificio"
        _sql = _sql & " ,[NombrePiso] as Piso"
        _sql = _sql & " ,[NombreArea] as Area"
        _sql = _sql & " ,NombreCC as CentroCostos"
        _sql = _sql & " ,[NombreCA] AS ClaseActivo"
        _sql = _sql & " ,[NombreTP] as TipoPropiedad"
        _sql = _sql & " ,[NombreTA] AS TipoActivo"
        _sql = _sql & " ,[NombreUbicacion] as Ubicacion"
        _sql = _sql & " ,[NombreRegion] as Region"
        _sql = _sql & " ,[NombreEstacion] as Estacion"
        _sql = _sql & " ,[bieF_Fecha_Inventario]as FechaInventario"


        ' Every lookup below is an INNER JOIN, so an asset whose id in any of these columns has no
        ' matching row is left out of the listing.
        _sql = _sql & " FROM [tblBienBaja]"


        _sql = _sql & " INNER JOIN tblTipoActivo"
        _sql = _sql & " on tblBienBaja.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        _sql = _sql & " INNER JOIN tblClaseActivo"
        _sql = _sql & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        _sql = _sql & " INNER JOIN tblArea"
        _sql = _sql & " on tblBienBaja.bieF_Area = tblArea.idArea"

        _sql = _sql & " INNER JOIN tblPiso"
        _sql = _sql & " on tblBienBaja.bieF_Piso = tblPiso.idPiso"

        _sql = _sql & " INNER JOIN tblEdificio"
        _sql = _sql & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        _sql = _sql & " INNER JOIN tblUbicacion"
        _sql = _sql & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        _sql = _sql & " INNER JOIN tblRegion"
        _sql = _sql & " on tblUbicacion.idRegion = tblRegion.idRegion"

        _sql = _sql & " INNER JOIN tblCentroCostos"
        _sql = _sql & " on tblBienBaja.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        _sql = _sql & " INNER JOIN tblUnidadNegocio"
        _sql = _sql & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        _sql = _sql & " INNER JOIN tblEmpresa"
        _sql = _sql & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        _sql = _sql & " INNER JOIN tblEstacion"
        _sql = _sql & " on tblBienBaja.bieF_No_Estacion = tblEstacion.idEstacion"

        _sql = _sql & " INNER JOIN tblDescripcion"
        _sql = _sql & " on tblBienBaja.bieF_Descripcion = tblDescripcion.idDescripcion"


        _sql = _sql & " INNER JOIN tblModelo"
        _sql = _sql & " on tblBienBaja.bieF_Modelo = tblModelo.idModelo"

        _sql = _sql & " INNER JOIN tblMarca"
        _sql = _sql & " on tblMarca.idMarca = tblBienBaja.bieF_Marca"

        _sql = _sql & " INNER JOIN tblTipoPropiedad"
        _sql = _sql & " on tblBienBaja.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"


        Dim _rstemp As String

        Dim Unidad As String = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        Dim idUser As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        ' Counts the asset types linked to the user's profile in this unit; Val("") is 0, so an
        ' empty result means no asset-type restriction.
        _rstemp = lfDatoUsuario("select count(tblTipoActivo.idperfil) as dato from tblTipoActivo inner join tblPerfiles on idtp = idTipoActivo inner join tblUsuarios on tblUsuarios.idperfil = tblPerfiles.idperfil where usuIdFunc = @idUser and idUnidadNegocio=@unidad", idUser, Unidad)
        If Val(_rstemp) > 0 Then
            Dim idsok As String = frmBienesEx.getids
            ' The text from frmBienesEx.getids is inserted verbatim inside parentheses as an extra
            ' condition. @un is the unit name, while the permission query above used the unit id
            ' setting.
            _sql = _sql & " where NombreUN = @un and (" & idsok & ")"
        Else
            _sql = _sql & " where NombreUN = @un"
        End If


        Dim cnAccesoSQL As SqlClient.SqlConnection = AccesoSQL.CadenaSQL()
        Dim dtData As DataTable = New DataTable
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(_sql, cnAccesoSQL)
            ' The unit is compared by its name (NombreUN), which is read from the "UnidadNegocio"
            ' setting.
            cmd.Parameters.AddWithValue("@un", GetSetting("ControldeActivos", "General", "UnidadNegocio", ""))
            Using sda As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)

                'Carga de los datos
                cmd.Connection.Open()
                ' The connection is already open, so Fill leaves it open, and the next line closes
                ' it.
                sda.Fill(dtData)
                cmd.Connection.Close()

            End Using
        End Using
        ' Rebinding replaces the previous results; the combo is refilled afterwards so that it
        ' matches the new columns.
        dgrdBienes.DataSource = dtData
        Call lfCargarComboColumnas()
    End Sub
    ''' <summary>
    ''' Searches the deactivated assets for the text in txtBusqueda within the column chosen in the
    ''' combo, either exactly or as a substring, then rebinds the grid and updates the total. Its
    ''' select list differs from cargagrid's: several columns keep source names such as NombreMarca
    ''' instead of aliases, and the rows are DISTINCT.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Me.Cursor = Cursors.WaitCursor


        Dim _sql As String = ""


        'Determinando la columna que se necesita consultar
        Dim _colToSearch As String

        ' The combo text can be typed or set by a cell click, so an empty text stops the search
        ' before any query runs.
        If cboFiltroColumna.Text.Length > 0 Then
            _colToSearch = cboFiltroColumna.Text
        Else
            MessageBox.Show("No ha seleccionado opción de búsqueda")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Aliases cannot be used in WHERE, so these display names are mapped back to their source
        ' columns. Any other combo text (SOC_SAP, or a column name) is used unchanged as a column
        ' name. Contains is case-sensitive, so "TagAnterior" does not match the "TAG" test.
        If cboFiltroColumna.Text.Contains("Serie") Then
            _colToSearch = "bieC_Serie"
        End If
        If cboFiltroColumna.Text.Contains("TipoActivo") Then
            _colToSearch = "NombreTA"
        End If
        If cboFiltroColumna.Text.Contains("ClaseActivo") Then
            _colToSearch = "NombreCA"
        End If
        If cboFiltroColumna.Text.Contains("CentroCostos") Then
            _colToSearch = "NombreCC"
        End If
        If cboFiltroColumna.Text.Contains("UnidadNegocio") Then
            _colToSearch = "NombreUN"
        End If
        If cboFiltroColumna.Text.Contains("TagAnterior") Then
            _colToSearch = "bieF_Placa_Anterior"
        End If
        If cboFiltroColumna.Text.Contains("Observacion") Then
            _colToSearch = "bieF_Observ"
        End If
        If cboFiltroColumna.Text.Contains("TipoPropiedad") Then
            _colToSearch = "NombreTP"
        End If
        ' The tests run in order, and a later match overwrites an earlier one. For example, the
        ' search-result header "NombreDescripcion" contains "Descripcion" and ends as
        ' NombreDescripcion.
        If cboFiltroColumna.Text.Contains("No_Activo_SAP") Then _colToSearch = "bieC_No_Activo_SOLOMON"
        If cboFiltroColumna.Text.Contains("FECHA_ADQUISICION") Then _colToSearch = "bieC_Fecha_Adquisicion"
        If cboFiltroColumna.Text.Contains("MOI") Then _colToSearch = "bieC_MOI"
        If cboFiltroColumna.Text.Contains("Descripcion") Then _colToSearch = "NombreDescripcion"
        If cboFiltroColumna.Text.Contains("Marca") Then _colToSearch = "NombreMarca"
        If cboFiltroColumna.Text.Contains("Modelo") Then _colToSearch = "NombreModelo"
        If cboFiltroColumna.Text.Contains("OrdenCompra") Then _colToSearch = "bieF_OrdenCompra"
        If cboFiltroColumna.Text.Contains("Empresa") Then _colToSearch = "NombreEmpresa"
        If cboFiltroColumna.Text.Contains("Edificio") Then _colToSearch = "NombreEdificio"
        If cboFiltroColumna.Text.Contains("Piso") Then _colToSearch = "NombrePiso"
        If cboFiltroColumna.Text.Contains("Area") Then _colToSearch = "NombreArea"
        If cboFiltroColumna.Text.Contains("Ubicacion") Then _colToSearch = "NombreUbicacion"
        If cboFiltroColumna.Text.Contains("Region") Then _colToSearch = "NombreRegion"
        If cboFiltroColumna.Text.Contains("Estacion") Then _colToSearch = "NombreEstacion"
        If cboFiltroColumna.Text.Contains("FechaInventario") Then _colToSearch = "bieF_Fecha_Inventario"
        ' This test runs last, so a header of exactly "TAG" ends as bieF_Tag whatever else
        ' matched.
        If cboFiltroColumna.Text.Contains("TAG") Then
            _colToSearch = "bieF_Tag"
        End If

        ' Brackets the name and doubles any "]", so "a]b" becomes "[a]]b]" and is read as one
        ' quoted identifier; a name that matches no column makes the query fail.
        _colToSearch = "[" & _colToSearch.Replace("]", "]]") & "]"
        ' Estatus and Folio are computed in the query, not columns: their expressions are searched.
        If cboFiltroColumna.Text = "Estatus" Then _colToSearch = "'BAJA'"
        If cboFiltroColumna.Text = "Folio" Then _colToSearch = "(SELECT TOP 1 [Folio] FROM [tblES] inner join tblTipoSalida on tblTipoSalida .idTipoSalida = tblES.idTipoSalida where idBien = bieIdBien order by Folio Desc)"

        _sql = ""
        _sql = _sql & " SELECT "
        ' DISTINCT applies to the whole row, not just bieIdBien; the parentheses do not limit it.
        _sql = _sql & " DISTINCT([bieIdBien])"
        _sql = _sql & " ,'BAJA' as Estatus"
        _sql = _sql & " ,(SELECT TOP 1 [Folio] FROM [tblES] inner join tblTipoSalida on tblTipoSalida .idTipoSalida = tblES.idTipoSalida where idBien = bieIdBien order by Folio Desc) as Folio"

        _sql = _sql & " ,[bieF_Tag] as TAG"
        _sql = _sql & " ,[bieF_Placa_Anterior] as TagAnterior"
        _sql = _sql & " ,[NombreDescripcion]"
        _sql = _sql & " ,[bieC_Serie] AS Serie"
        _sql = _sql & " ,[NombreMarca]"
        _sql = _sql & " ,[NombreModelo]"
        _sql = _sql & " ,[bieF_Observ] as Observacion"
        _sql = _sql & " ,NombreEmpresa"
        _sql = _sql & " ,NombreUN as UnidadNegocio"
        _sql = _sql & " ,[NombreEdificio]"
        _sql = _sql & " ,[NombrePiso]"
        _sql = _sql & " ,[NombreArea]"
        _sql = _sql & " ,NombreCC as CentroCostos"
        _sql = _sql & " ,[NombreCA] AS ClaseActivo"
        _sql = _sql & " ,[NombreTP] as TipoPropiedad"
        _sql = _sql & " ,[NombreTA] AS TipoActivo"

        _sql = _sql & " ,[bieF_Fecha_Inventario]as FechaInventario"

        _sql = _sql & " ,[NombreUbicacion]"

        _sql = _sql & " ,[NombreRegion]"

        _sql = _sql & " ,[NombreEstacion]"

        _sql = _sql & " FROM [tblBienBaja]"


        _sql = _sql & " INNER JOIN tblTipoActivo"
        _sql = _sql & " on tblBienBaja.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        _sql = _sql & " INNER JOIN tblClaseActivo"
        _sql = _sql & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        _sql = _sql & " INNER JOIN tblArea"
        _sql = _sql & " on tblBienBaja.bieF_Area = tblArea.idArea"

        _sql = _sql & " INNER JOIN tblPiso"
        _sql = _sql & " on tblBienBaja.bieF_Piso = tblPiso.idPiso"

        _sql = _sql & " INNER JOIN tblEdificio"
        _sql = _sql & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        _sql = _sql & " INNER JOIN tblUbicacion"
        _sql = _sql & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        _sql = _sql & " INNER JOIN tblRegion"
        _sql = _sql & " on tblUbicacion.idRegion = tblRegion.idRegion"

        _sql = _sql & " INNER JOIN tblCentroCostos"
        _sql = _sql & " on tblBienBaja.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        _sql = _sql & " INNER JOIN tblUnidadNegocio"
        _sql = _sql & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        _sql = _sql & " INNER JOIN tblEmpresa"
        _sql = _sql & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        _sql = _sql & " INNER JOIN tblEstacion"
        _sql = _sql & " on tblBienBaja.bieF_No_Estacion = tblEstacion.idEstacion"

        _sql = _sql & " INNER JOIN tblDescripcion"
        _sql = _sql & " on tblBienBaja.bieF_Descripcion = tblDescripcion.idDescripcion"


        _sql = _sql & " INNER JOIN tblModelo"
        _sql = _sql & " on tblBienBaja.bieF_Modelo = tblModelo.idModelo"

        _sql = _sql & " INNER JOIN tblMarca"
        _sql = _sql & " on tblMarca.idMarca = tblBienBaja.bieF_Marca"

        _sql = _sql & " INNER JOIN tblTipoPropiedad"
        _sql = _sql & " on tblBienBaja.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"


        ' Exact search compares the chosen column with =, partial search with LIKE; both then get
        ' the unit and asset-type conditions below.
        If checkexacto.Checked = True Then
            ' The search text always goes in as the parameter @busqueda and is never concatenated
            ' into the SQL.
            _sql = _sql & " WHERE " & _colToSearch & "=@busqueda"

        Else
            ' The "%" and "_" characters typed by the user still act as LIKE wildcards, because
            ' they sit inside the parameter value.
            _sql = _sql & " WHERE " & _colToSearch & " LIKE '%' + @busqueda + '%'"
        End If
        Dim Unidad As String = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        Dim idUser As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        ' The same asset-type check as in cargagrid, repeated because the search builds its own
        ' query.
        Dim _rstemp As String = lfDatoUsuario("select count(tblTipoActivo.idperfil) as dato from tblTipoActivo inner join tblPerfiles on idtp = idTipoActivo inner join tblUsuarios on tblUsuarios.idperfil = tblPerfiles.idperfil where usuIdFunc = @idUser and idUnidadNegocio=@unidad", idUser, Unidad)
        If Val(_rstemp) > 0 Then

            Dim idsok As String = frmBienesEx.getids

            ' Joined with "and" because the WHERE was opened by the column condition above.
            _sql = _sql & " and NombreUN = @un and (" & idsok & ")"

        Else
            _sql = _sql & " and NombreUN = @un"
        End If

        Dim cnAccesoSQL As SqlClient.SqlConnection = AccesoSQL.CadenaSQL()
        Dim dtData As DataTable = New DataTable
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(_sql, cnAccesoSQL)
            ' The text is sent as a string, so for date or money columns the server has to convert
            ' it to the column's type, and text it cannot convert makes the query fail.
            cmd.Parameters.AddWithValue("@busqueda", txtBusqueda.Text)
            cmd.Parameters.AddWithValue("@un", GetSetting("ControldeActivos", "General", "UnidadNegocio", ""))
            Using sda As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)

                'Carga de los datos
                cmd.Connection.Open()
                sda.Fill(dtData)
                cmd.Connection.Close()

            End Using
        End Using
        dgrdBienes.DataSource = dtData
        Me.Cursor = Cursors.Default


        ' Recounted after rebinding, with the same one-row exclusion as on load.
        lblTot.Text = "Total: " & dgrdBienes.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Clicking any cell selects that cell's column for the search; e.ColumnIndex is -1 for the row
    ''' header, and that case is ignored.
    ''' </summary>
    Private Sub dgrdBienes_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdBienes.CellClick
        If e.ColumnIndex < 0 Then Exit Sub
        ' Late-bound access through sender, which is the grid. A header such as "Marca" becomes
        ' the combo text, which the search then maps to NombreMarca.
        Dim colT As String = sender.columns(e.ColumnIndex).headercell.value
        colsel = colT
        cboFiltroColumna.Text = colsel

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the grid to C:\ControlActivos\CONSULTA.xls and opens that file with the program
    ''' associated with its extension.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click

        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' Deleting first fails while another program holds the file open; the message covers
            ' that case, and the export stops.
            If IO.File.Exists(Flnm) = True Then
                IO.File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' With no grid rows nothing is written, so Process.Start below has no file to open and its
        ' error is ignored.
        If Me.dgrdBienes.RowCount > 0 Then

            ExportToExcel(Me.dgrdBienes)

        End If
        Try
            ' Any error from starting the viewer is ignored.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the grid as an Excel XML Spreadsheet with three styles: hdr for headers, ksg for rows
    ''' and isi for bordered data cells. Every value is written as a String cell, so numbers and
    ''' dates arrive in Excel as text.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)

        ' Overwrites the file at Flnm (append is False); the caller has already set that path and
        ' removed any old file.
        Dim swOut As System.IO.StreamWriter = New System.IO.StreamWriter(Flnm, False)

        ''cabecera del excel        
        swOut.WriteLine("<?xml version=""1.0""?>")
        swOut.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        swOut.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        ''estilos del documento
        swOut.WriteLine("    <Styles>")

        ''estilo de la cabecera
        swOut.WriteLine("        <Style ss:ID=""hdr"">")
        swOut.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        swOut.WriteLine("            <Borders>")
        swOut.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        swOut.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        swOut.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        swOut.WriteLine("            </Borders>")
        swOut.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        swOut.WriteLine("        </Style>")

        ''estilo de las columnas de texto
        swOut.WriteLine("        <Style ss:ID=""ksg"">")
        swOut.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        swOut.WriteLine("            <Borders/>")
        swOut.WriteLine("            <Font ss:FontName=""Calibri""/>")
        swOut.WriteLine("        </Style>")

        ''estilo de las columnas de texto
        swOut.WriteLine("        <Style ss:ID=""isi"">")
        swOut.WriteLine("            <Borders>")
        swOut.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        swOut.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        swOut.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        swOut.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        swOut.WriteLine("            </Borders>")
        swOut.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        swOut.WriteLine("        </Style>")

        swOut.WriteLine("    </Styles>")

        ''hoja de trabajo
        swOut.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        swOut.WriteLine("        <Table>")
        ' Only the first five columns get an explicit width of 100; the others use Excel's default
        ' width.
        swOut.WriteLine("            <Column ss:Width=""100""/>")
        swOut.WriteLine("            <Column ss:Width=""100""/>")
        swOut.WriteLine("            <Column ss:Width=""100""/>")
        swOut.WriteLine("            <Column ss:Width=""100""/>")
        swOut.WriteLine("            <Column ss:Width=""100""/>")
        swOut.WriteLine("            <Row ss:StyleID=""ksg"">")

        ''imprimir las cabeceras
        For i As Integer = 0 To DGV.Columns.Count - 1

            ' DoEvents keeps the form responsive during a long export by letting other events run
            ' between writes.
            System.Windows.Forms.Application.DoEvents()
            swOut.WriteLine("            <Cell ss:StyleID=""hdr"">")
            swOut.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(i).HeaderText)
            swOut.WriteLine("            </Cell>")
        Next    ''cabecera


        ' The data loop below runs to RowCount - 2, so it leaves out the grid's last row, in line
        ' with the totals shown on the form.
        swOut.WriteLine("            </Row>")


        ''imrpimir los datos


        For j As Integer = 0 To DGV.RowCount - 2
            System.Windows.Forms.Application.DoEvents()
            swOut.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            ''ciclo de las filas
            For i As Integer = 0 To DGV.Columns.Count - 1

                System.Windows.Forms.Application.DoEvents()
                swOut.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' SecurityElement.Escape turns <, >, &, quotes and apostrophes into XML entities
                ' so that cell text cannot break the markup. Values are trimmed first, and DBNull
                ' values become "" through ToString.
                swOut.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(i, j).Value.ToString.Trim))
                swOut.WriteLine("        </Cell>")
            Next    ''fila

            swOut.WriteLine("        </Row>")
        Next


        swOut.WriteLine("        </Table>")
        swOut.WriteLine("    </Worksheet>")
        swOut.WriteLine("</Workbook>")
        ' Close flushes the writer and releases the file so that the viewer can open it.
        swOut.Close()
        swOut = Nothing
    End Sub

    ''' <summary>
    ''' Runs whenever a row becomes current, including while the grid is being bound, and keeps
    ''' lastfol, the print button and idbien in step with that row.
    ''' </summary>
    Private Sub dgrdBienes_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgrdBienes.RowEnter
        Try
            ' A NULL folio comes back as DBNull, whose ToString is "", which disables the button
            ' below. Any exception, such as a grid without a Folio column, is swallowed and leaves
            ' the previous state in place.
            lastfol = dgrdBienes.Rows(e.RowIndex).Cells("Folio").Value.ToString.Trim
            If lastfol.Length > 0 Then
                Me.btnimprimir.Enabled = True
                Me.btnimprimir.Text = "Imprimir Folio: " & lastfol.Trim

            Else
                Me.btnimprimir.Enabled = False
                Me.btnimprimir.Text = "Imprimir Folio:.."
            End If
        Catch ex As Exception
        End Try

        Try
            ' Reset first so that a failed read does not keep the previous row's id.
            idbien = "-1"
            idbien = dgrdBienes.Rows(e.RowIndex).Cells("bieIdBien").Value.ToString.Trim
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        ' Passes the folio of the row last entered, the same one shown in the button text.
        frmFolios.reimpreime2(lastfol)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the selected asset from tblBienBaja by its id and
    ''' reloads the listing.
    ''' </summary>
    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        ' 4 + 32 + 256 means Yes/No buttons, a question icon and the second button (No) as the
        ' default; 6 is the Yes result.
        If MsgBox("Está seguro que desea eliminar el registro? ", 4 + 32 + 256, "Tortebex-3000") = 6 Then
            ' The "-1" left by a failed row read contains "-", so no delete is sent.
            If idbien.Contains("-") Then
                MessageBox.Show("Seleccione nuevamente el registro")
                Exit Sub
            End If

            Dim cnBaja As SqlClient.SqlConnection = AccesoSQL.CadenaSQL()
            ' The id is sent as a parameter, and the connection is closed in Finally even if the
            ' delete throws.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("delete from tblbienbaja where bieidbien = @idbien", cnBaja)
                cmd.Parameters.AddWithValue("@idbien", idbien)
                Try
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
            End Using
            ' The reload reruns the full listing through cargagrid, which drops any active search
            ' filter.
            cargagrid()
            lblTot.Text = "Total: " & dgrdBienes.Rows.Count - 1

        Else
            ' Shown when the user answers No.
            MessageBox.Show("Proceso cancelado")

        End If
    End Sub
End Class
