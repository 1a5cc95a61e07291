' Lets the user pick an inventory file of tag reads for an area, compares those reads with the
' assets recorded in tblBien, and exports the result to an Excel workbook built from a template.
' The Load handler lists the .a3k files found in the inventory folder kept in the application
' settings. Choosing one runs the area query into dgrdBienes and then lfCargarListaTags, which
' reads the same-named file and fills dgrdLista. lfCargarListaTags depends on dgrdBienes holding
' the area's assets, removes grid rows as reads match them, and reloads the grid for each
' unmatched read through lfCargarBienesXTag. The export reads dgrdLista as the grid's
' clipboard-format text, in blocks of 500 rows.
Imports System.Data.SqlClient
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The methods hand data to each other through the form's controls rather than through variables:
''' lstInventarios, lstTags, dgrdBienes, dgrdLista and the counter labels are read and rewritten
''' directly by each step.
''' </summary>
Public Class frmInventarios

    ''' <summary>
    ''' Fills lstInventarios with one inventory name per .a3k file in the configured folder. Items
    ''' are appended without clearing the list; in this form it is called only from the Load
    ''' handler, and a second call would list each file twice.
    ''' </summary>
    Private Sub lfCargarInventarios()
        Dim strInventarios() As String
        Dim intInventario As Integer
        Dim strFolderInventarios As String

        ' The folder comes from the VB registry settings under
        ' ControldeActivos/General/CarpetaInventarios. A trailing backslash is appended so the
        ' Replace below can strip the whole folder prefix from each path.
        strFolderInventarios = GetSetting("ControldeActivos", "General", "CarpetaInventarios") & "\"

        ' When the folder does not exist, the user is warned and frmConfigDB is opened on TabPage3
        ' as an MDI child of frmPrincipalEx at the top-left corner. The inventory list stays
        ' empty.
        If My.Computer.FileSystem.DirectoryExists(strFolderInventarios) = False Then
            MsgBox("No se ha definido la carpeta temporal de inventarios o la carpeta indicada no es válida. Favor de definirla.", MsgBoxStyle.Exclamation, Text)
            With frmConfigDB
                .MdiParent = frmPrincipalEx
                .Location = New Point()
                .StartPosition = FormStartPosition.Manual
                .TabControl1.SelectedTab = .TabPage3
                .Show()
            End With
            Exit Sub
        End If

        ' Directory.GetFiles returns full paths. When the folder holds no .a3k file the array is
        ' empty, UBound is -1 and the loop below does not run.
        strInventarios = Directory.GetFiles(strFolderInventarios, "*.a3k")
        For intInventario = 0 To UBound(strInventarios)
            ' Both Replace calls use CompareMethod.Text, so case is ignored: C:\Inv\ plus
            ' Sistemas.A3K becomes Sistemas. Every occurrence of .a3k in the name is removed, not
            ' only the extension. The resulting name is later used both as the file name and as
            ' the bieF_Area filter.
            strInventarios(intInventario) = Replace(strInventarios(intInventario), strFolderInventarios, "", 1, -1, CompareMethod.Text)
            strInventarios(intInventario) = Replace(strInventarios(intInventario), ".a3k", "", 1, -1, CompareMethod.Text)
        Next
        lstInventarios.Items.AddRange(strInventarios)
    End Sub

    ''' <summary>
    ''' Replaces dgrdBienes with every tblBien row whose bieF_Area equals the given area and shows
    ''' 47 explicitly defined columns. lfCargarListaTags relies on this grid: it copies the grid's
    ''' columns into dgrdLista and matches the file's reads against its bieF_Tag cells, so this
    ''' method must run first for the same area.
    ''' </summary>
    Private Sub lfCargarBienesXArea(ByVal pstrArea As String)
        '---------------------------------------------------------------------------------------
        ' Procedure : lfCargarBienesXArea
        ' DateTime  : 20/06/2008 19:54
        ' Purpose   : Permite cargar el listado de bienes de acuerdo con el área seleccionada
        '---------------------------------------------------------------------------------------
        Dim cnConexion As SqlConnection
        Dim daDatos As SqlDataAdapter
        Dim dstDatos As DataSet
        Dim strSQL As String

        ' Text columns are trimmed on both sides in the query, so grid values carry no padding.
        ' This matters most for bieF_Tag, because tag reads are later compared with it by plain
        ' equality. Each alias equals its column name, and the DataPropertyName bindings below
        ' refer to those aliases.
        strSQL = "SELECT "
        strSQL &= " ((bieIdBien)) AS bieIdBien"
        strSQL &= ", LTrim(RTrim(bieC_Cons_Original)) AS bieC_Cons_Original"
        strSQL &= ", ((bieC_Cia)) AS bieC_Cia"
        strSQL &= ", LTrim(RTrim(bieC_No_Activo_SOLOMON)) AS bieC_No_Activo_SOLOMON"
        strSQL &= ", ((bieC_Fecha_Adquisicion)) AS bieC_Fecha_Adquisicion"
        strSQL &= ", LTrim(RTrim(bieC_CentroCostos)) AS bieC_CentroCostos"
        strSQL &= ", ((bieC_Codigo_Equipo)) AS bieC_Codigo_Equipo"
        strSQL &= ", LTrim(RTrim(bieC_Serie)) AS bieC_Serie"
        strSQL &= ", LTrim(RTrim(bieC_Status_Baja)) AS bieC_Status_Baja"
        strSQL &= ", ((bieC_Fecha_Baja)) AS bieC_Fecha_Baja"
        strSQL &= ", LTrim(RTrim(bieC_Factura)) AS bieC_Factura"
        strSQL &= ", ((bieC_Meses_de_Vida)) AS bieC_Meses_de_Vida"
        strSQL &= ", LTrim(RTrim(bieC_Status_Activo)) AS bieC_Status_Activo"
        strSQL &= ", LTrim(RTrim(bieC_Tipo_Dep)) AS bieC_Tipo_Dep"
        strSQL &= ", ((bieC_Fecha_Inicio_Dep)) AS bieC_Fecha_Inicio_Dep"
        strSQL &= ", ((bieC_Porc_Dep)) AS bieC_Porc_Dep"
        strSQL &= ", ((bieC_Clase_Activo)) AS bieC_Clase_Activo"
        strSQL &= ", ((bieC_MOI)) AS bieC_MOI"
        strSQL &= ", ((bieC_Dep_Mens)) AS bieC_Dep_Mens"
        strSQL &= ", ((bieC_Dep_Anual)) AS bieC_Dep_Anual"
        strSQL &= ", ((bieC_Dep_Acumulada)) AS bieC_Dep_Acumulada"
        strSQL &= ", ((bieC_Valor_Libros)) AS bieC_Valor_Libros"
        strSQL &= ", ((bieCN_Tipo_Concil)) AS bieCN_Tipo_Concil"
        strSQL &= ", ((bieF_Cons)) AS bieF_Cons"
        strSQL &= ", ((bieF_Fecha_Inventario)) AS bieF_Fecha_Inventario"
        strSQL &= ", LTrim(RTrim(bieF_Nombre_Usuario)) AS bieF_Nombre_Usuario"
        strSQL &= ", LTrim(RTrim(bieF_Puesto)) AS bieF_Puesto"
        strSQL &= ", LTrim(RTrim(bieF_Area)) AS bieF_Area"
        strSQL &= ", LTrim(RTrim(bieF_Empresa)) AS bieF_Empresa"
        strSQL &= ", LTrim(RTrim(bieF_Ubicacion)) AS bieF_Ubicacion"
        strSQL &= ", LTrim(RTrim(bieF_Clave_Region)) AS bieF_Clave_Region"
        strSQL &= ", ((bieF_No_Edificio)) AS bieF_No_Edificio"
        strSQL &= ", LTrim(RTrim(bieF_Piso)) AS bieF_Piso"
        strSQL &= ", LTrim(RTrim(bieF_Centro_Costos)) AS bieF_Centro_Costos"
        strSQL &= ", LTrim(RTrim(bieF_No_Empleado)) AS bieF_No_Empleado"
        strSQL &= ", LTrim(RTrim(bieF_No_Extension)) AS bieF_No_Extension"
        strSQL &= ", LTrim(RTrim(bieF_No_Estacion)) AS bieF_No_Estacion"
        strSQL &= ", LTrim(RTrim(bieF_Placa_Anterior)) AS bieF_Placa_Anterior"
        strSQL &= ", LTrim(RTrim(bieF_Etiq_Provisional)) AS bieF_Etiq_Provisional"
        strSQL &= ", LTrim(RTrim(bieF_Tag)) AS bieF_Tag"
        strSQL &= ", LTrim(RTrim(bieF_Descripcion)) AS bieF_Descripcion"
        strSQL &= ", LTrim(RTrim(bieF_Marca)) AS bieF_Marca"
        strSQL &= ", LTrim(RTrim(bieF_Modelo)) AS bieF_Modelo"
        strSQL &= ", LTrim(RTrim(bieF_Estado_Conserv)) AS bieF_Estado_Conserv"
        strSQL &= ", LTrim(RTrim(bieF_Tipo_Usuario)) AS bieF_Tipo_Usuario"
        strSQL &= ", LTrim(RTrim(bieF_Observ)) AS bieF_Observ"
        strSQL &= ", LTrim(RTrim(bieF_No_Folio_Resguardo)) AS bieF_No_Folio_Resguardo"
        strSQL &= " FROM tblBien "
        ' The area is passed as the @Area parameter rather than being concatenated into the SQL
        ' text.
        strSQL &= " WHERE bieF_Area = @Area "

        cnConexion = pfAbrirConexionEx()
        daDatos = New SqlDataAdapter(strSQL, cnConexion)
        daDatos.SelectCommand.Parameters.AddWithValue("@Area", pstrArea)
        dstDatos = New DataSet()

        Try
            ' Fill runs before the grid is touched. If the query fails, the catch shows the
            ' message and dgrdBienes keeps its previous rows and columns.
            daDatos.Fill(dstDatos, "Bien")

            ' AutoGenerateColumns is off so that only the columns added below appear. Without it,
            ' binding the table would generate its own columns as well.
            dgrdBienes.AutoGenerateColumns = False
            dgrdBienes.AllowUserToAddRows = False
            dgrdBienes.AllowUserToDeleteRows = False
            dgrdBienes.AllowUserToOrderColumns = False
            dgrdBienes.AllowUserToResizeRows = False
            ' Clearing the columns drops those built by an earlier call. This is needed because
            ' this method and lfCargarBienesXTag both rebuild the same grid, repeatedly.
            dgrdBienes.Columns.Clear()

            ' The table is bound before the columns exist. Each column added below shows data once
            ' its DataPropertyName is set to the matching alias.
            dgrdBienes.DataSource = dstDatos.Tables("Bien")

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieIdBien", "IdBien")
            ' Columns are added in the same order as the SELECT list. dgrdLista copies this order,
            ' and the export writes it straight into the template's sheet columns, so adding,
            ' removing or moving a column here shifts every later sheet column.
            dgrdBienes.Columns.Add("bieC_Cons_Original", "Consecutivo Original")
            dgrdBienes.Columns.Add("bieC_Cia", "Cía.")
            dgrdBienes.Columns.Add("bieC_No_Activo_SOLOMON", "No. Activo SOLOMON")
            dgrdBienes.Columns.Add("bieC_Fecha_Adquisicion", "Fecha Adquisición")
            dgrdBienes.Columns.Add("bieC_CentroCostos", "Centro Costos")
            dgrdBienes.Columns.Add("bieC_Codigo_Equipo", "C. Equipo")
            dgrdBienes.Columns.Add("bieC_Serie", "Serie")
            dgrdBienes.Columns.Add("bieC_Status_Baja", "Status Baja")
            dgrdBienes.Columns.Add("bieC_Fecha_Baja", "Fecha Baja")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieIdBien").DataPropertyName = "bieIdBien"
            ' Each of the 47 columns uses the same string for its name and its DataPropertyName.
            ' This lets cells be read by query alias, as lfCargarListaTags does with bieF_Tag and
            ' bieF_Area.
            dgrdBienes.Columns("bieC_Cons_Original").DataPropertyName = "bieC_Cons_Original"
            dgrdBienes.Columns("bieC_Cia").DataPropertyName = "bieC_Cia"
            dgrdBienes.Columns("bieC_No_Activo_SOLOMON").DataPropertyName = "bieC_No_Activo_SOLOMON"
            dgrdBienes.Columns("bieC_Fecha_Adquisicion").DataPropertyName = "bieC_Fecha_Adquisicion"
            dgrdBienes.Columns("bieC_CentroCostos").DataPropertyName = "bieC_CentroCostos"
            dgrdBienes.Columns("bieC_Codigo_Equipo").DataPropertyName = "bieC_Codigo_Equipo"
            dgrdBienes.Columns("bieC_Serie").DataPropertyName = "bieC_Serie"
            dgrdBienes.Columns("bieC_Status_Baja").DataPropertyName = "bieC_Status_Baja"
            dgrdBienes.Columns("bieC_Fecha_Baja").DataPropertyName = "bieC_Fecha_Baja"

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieC_Factura", "Factura")
            dgrdBienes.Columns.Add("bieC_Meses_de_Vida", "Meses de Vida")
            dgrdBienes.Columns.Add("bieC_Status_Activo", "Status Activo")
            dgrdBienes.Columns.Add("bieC_Tipo_Dep", "Tipo Dep.")
            dgrdBienes.Columns.Add("bieC_Fecha_Inicio_Dep", "Fecha Inicio Dep.")
            dgrdBienes.Columns.Add("bieC_Porc_Dep", "% Dep.")
            dgrdBienes.Columns.Add("bieC_Clase_Activo", "Clase Activo")
            dgrdBienes.Columns.Add("bieC_MOI", "MOI")
            dgrdBienes.Columns.Add("bieC_Dep_Mens", "Dep. Mens")
            dgrdBienes.Columns.Add("bieC_Dep_Anual", "Dep. Anual")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieC_Fecha_Baja").DataPropertyName = "bieC_Fecha_Baja"
            dgrdBienes.Columns("bieC_Factura").DataPropertyName = "bieC_Factura"
            dgrdBienes.Columns("bieC_Meses_de_Vida").DataPropertyName = "bieC_Meses_de_Vida"
            dgrdBienes.Columns("bieC_Status_Activo").DataPropertyName = "bieC_Status_Activo"
            dgrdBienes.Columns("bieC_Tipo_Dep").DataPropertyName = "bieC_Tipo_Dep"
            dgrdBienes.Columns("bieC_Fecha_Inicio_Dep").DataPropertyName = "bieC_Fecha_Inicio_Dep"
            dgrdBienes.Columns("bieC_Porc_Dep").DataPropertyName = "bieC_Porc_Dep"
            dgrdBienes.Columns("bieC_Clase_Activo").DataPropertyName = "bieC_Clase_Activo"
            dgrdBienes.Columns("bieC_MOI").DataPropertyName = "bieC_MOI"
            dgrdBienes.Columns("bieC_Dep_Mens").DataPropertyName = "bieC_Dep_Mens"
            dgrdBienes.Columns("bieC_Dep_Anual").DataPropertyName = "bieC_Dep_Anual"

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieC_Dep_Acumulada", "Dep. Acumulada")
            dgrdBienes.Columns.Add("bieC_Valor_Libros", "Valor en Libros")
            dgrdBienes.Columns.Add("bieCN_Tipo_Concil", "Tipo Conciliacion")
            dgrdBienes.Columns.Add("bieF_Cons", "Consecutivo")
            dgrdBienes.Columns.Add("bieF_Fecha_Inventario", "Fecha Ultimo Inventario")
            dgrdBienes.Columns.Add("bieF_Nombre_Usuario", "Nombre Usuario")
            dgrdBienes.Columns.Add("bieF_Puesto", "Puesto")
            dgrdBienes.Columns.Add("bieF_Area", "Area")
            dgrdBienes.Columns.Add("bieF_Empresa", "Empresa")
            dgrdBienes.Columns.Add("bieF_Ubicacion", "Ubicacion")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieC_Dep_Acumulada").DataPropertyName = "bieC_Dep_Acumulada"
            dgrdBienes.Columns("bieC_Valor_Libros").DataPropertyName = "bieC_Valor_Libros"
            dgrdBienes.Columns("bieCN_Tipo_Concil").DataPropertyName = "bieCN_Tipo_Concil"
            dgrdBienes.Columns("bieF_Cons").DataPropertyName = "bieF_Cons"
            dgrdBienes.Columns("bieF_Fecha_Inventario").DataPropertyName = "bieF_Fecha_Inventario"
            dgrdBienes.Columns("bieF_Nombre_Usuario").DataPropertyName = "bieF_Nombre_Usuario"
            dgrdBienes.Columns("bieF_Puesto").DataPropertyName = "bieF_Puesto"
            dgrdBienes.Columns("bieF_Area").DataPropertyName = "bieF_Area"
            dgrdBienes.Columns("bieF_Empresa").DataPropertyName = "bieF_Empresa"
            dgrdBienes.Columns("bieF_Ubicacion").DataPropertyName = "bieF_Ubicacion"

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieF_Clave_Region", "Clave Región")
            dgrdBienes.Columns.Add("bieF_No_Edificio", "No. Edificio")
            dgrdBienes.Columns.Add("bieF_Piso", "Piso")
            dgrdBienes.Columns.Add("bieF_Centro_Costos", "Centro de Costos")
            dgrdBienes.Columns.Add("bieF_No_Empleado", "No. Empleado")
            dgrdBienes.Columns.Add("bieF_No_Extension", "No. Extension")
            dgrdBienes.Columns.Add("bieF_No_Estacion", "No. Estacion")
            dgrdBienes.Columns.Add("bieF_Placa_Anterior", "Placa Anterior")
            dgrdBienes.Columns.Add("bieF_Etiq_Provisional", "Etiq. Provisional")
            dgrdBienes.Columns.Add("bieF_Tag", "Tag")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieF_Clave_Region").DataPropertyName = "bieF_Clave_Region"
            dgrdBienes.Columns("bieF_No_Edificio").DataPropertyName = "bieF_No_Edificio"
            dgrdBienes.Columns("bieF_Piso").DataPropertyName = "bieF_Piso"
            dgrdBienes.Columns("bieF_Centro_Costos").DataPropertyName = "bieF_Centro_Costos"
            dgrdBienes.Columns("bieF_No_Empleado").DataPropertyName = "bieF_No_Empleado"
            dgrdBienes.Columns("bieF_No_Extension").DataPropertyName = "bieF_No_Extension"
            dgrdBienes.Columns("bieF_No_Estacion").DataPropertyName = "bieF_No_Estacion"
            dgrdBienes.Columns("bieF_Placa_Anterior").DataPropertyName = "bieF_Placa_Anterior"
            dgrdBienes.Columns("bieF_Etiq_Provisional").DataPropertyName = "bieF_Etiq_Provisional"
            dgrdBienes.Columns("bieF_Tag").DataPropertyName = "bieF_Tag"

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieF_Descripcion", "Descripcion")
            dgrdBienes.Columns.Add("bieF_Marca", "Marca")
            dgrdBienes.Columns.Add("bieF_Modelo", "Modelo")
            dgrdBienes.Columns.Add("bieF_Estado_Conserv", "Estado Conserv.")
            dgrdBienes.Columns.Add("bieF_Tipo_Usuario", "Tipo Usuario")
            dgrdBienes.Columns.Add("bieF_Observ", "Observ.")
            dgrdBienes.Columns.Add("bieF_No_Folio_Resguardo", "No. Folio Resguardo")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieF_Descripcion").DataPropertyName = "bieF_Descripcion"
            dgrdBienes.Columns("bieF_Marca").DataPropertyName = "bieF_Marca"
            dgrdBienes.Columns("bieF_Modelo").DataPropertyName = "bieF_Modelo"
            dgrdBienes.Columns("bieF_Estado_Conserv").DataPropertyName = "bieF_Estado_Conserv"
            dgrdBienes.Columns("bieF_Tipo_Usuario").DataPropertyName = "bieF_Tipo_Usuario"
            dgrdBienes.Columns("bieF_Observ").DataPropertyName = "bieF_Observ"
            dgrdBienes.Columns("bieF_No_Folio_Resguardo").DataPropertyName = "bieF_No_Folio_Resguardo"

        Catch ExceptionObject As Exception
            MessageBox.Show(ExceptionObject.Message)
        Finally
            daDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same query, grid setup and column layout as lfCargarBienesXArea, but filters by
    ''' bieF_Tag, so dgrdBienes ends up holding the assets that carry that tag. lfCargarListaTags
    ''' calls it once for each read left unmatched after its first phase. When any such read exists,
    ''' dgrdBienes afterwards shows the rows of the last tag looked up rather than the area's
    ''' assets.
    ''' </summary>
    Private Sub lfCargarBienesXTag(ByVal pstrTag As String)
        '---------------------------------------------------------------------------------------
        ' Procedure : lfCargarBienesXTag
        ' DateTime  : 20/06/2008 22:11
        ' Purpose   : Permite cargar el listado de bienes de acuerdo con el Tag seleccionado
        '---------------------------------------------------------------------------------------
        Dim cnConexion As SqlConnection
        Dim daDatos As SqlDataAdapter
        Dim dstDatos As DataSet
        Dim strSQL As String

        strSQL = "SELECT "
        strSQL &= " ((bieIdBien)) AS bieIdBien"
        strSQL &= ", LTrim(RTrim(bieC_Cons_Original)) AS bieC_Cons_Original"
        strSQL &= ", ((bieC_Cia)) AS bieC_Cia"
        strSQL &= ", LTrim(RTrim(bieC_No_Activo_SOLOMON)) AS bieC_No_Activo_SOLOMON"
        strSQL &= ", ((bieC_Fecha_Adquisicion)) AS bieC_Fecha_Adquisicion"
        strSQL &= ", LTrim(RTrim(bieC_CentroCostos)) AS bieC_CentroCostos"
        strSQL &= ", ((bieC_Codigo_Equipo)) AS bieC_Codigo_Equipo"
        strSQL &= ", LTrim(RTrim(bieC_Serie)) AS bieC_Serie"
        strSQL &= ", LTrim(RTrim(bieC_Status_Baja)) AS bieC_Status_Baja"
        strSQL &= ", ((bieC_Fecha_Baja)) AS bieC_Fecha_Baja"
        strSQL &= ", LTrim(RTrim(bieC_Factura)) AS bieC_Factura"
        strSQL &= ", ((bieC_Meses_de_Vida)) AS bieC_Meses_de_Vida"
        strSQL &= ", LTrim(RTrim(bieC_Status_Activo)) AS bieC_Status_Activo"
        strSQL &= ", LTrim(RTrim(bieC_Tipo_Dep)) AS bieC_Tipo_Dep"
        strSQL &= ", ((bieC_Fecha_Inicio_Dep)) AS bieC_Fecha_Inicio_Dep"
        strSQL &= ", ((bieC_Porc_Dep)) AS bieC_Porc_Dep"
        strSQL &= ", ((bieC_Clase_Activo)) AS bieC_Clase_Activo"
        strSQL &= ", ((bieC_MOI)) AS bieC_MOI"
        strSQL &= ", ((bieC_Dep_Mens)) AS bieC_Dep_Mens"
        strSQL &= ", ((bieC_Dep_Anual)) AS bieC_Dep_Anual"
        strSQL &= ", ((bieC_Dep_Acumulada)) AS bieC_Dep_Acumulada"
        strSQL &= ", ((bieC_Valor_Libros)) AS bieC_Valor_Libros"
        strSQL &= ", ((bieCN_Tipo_Concil)) AS bieCN_Tipo_Concil"
        strSQL &= ", ((bieF_Cons)) AS bieF_Cons"
        strSQL &= ", ((bieF_Fecha_Inventario)) AS bieF_Fecha_Inventario"
        strSQL &= ", LTrim(RTrim(bieF_Nombre_Usuario)) AS bieF_Nombre_Usuario"
        strSQL &= ", LTrim(RTrim(bieF_Puesto)) AS bieF_Puesto"
        strSQL &= ", LTrim(RTrim(bieF_Area)) AS bieF_Area"
        strSQL &= ", LTrim(RTrim(bieF_Empresa)) AS bieF_Empresa"
        strSQL &= ", LTrim(RTrim(bieF_Ubicacion)) AS bieF_Ubicacion"
        strSQL &= ", LTrim(RTrim(bieF_Clave_Region)) AS bieF_Clave_Region"
        strSQL &= ", ((bieF_No_Edificio)) AS bieF_No_Edificio"
        strSQL &= ", LTrim(RTrim(bieF_Piso)) AS bieF_Piso"
        strSQL &= ", LTrim(RTrim(bieF_Centro_Costos)) AS bieF_Centro_Costos"
        strSQL &= ", LTrim(RTrim(bieF_No_Empleado)) AS bieF_No_Empleado"
        strSQL &= ", LTrim(RTrim(bieF_No_Extension)) AS bieF_No_Extension"
        strSQL &= ", LTrim(RTrim(bieF_No_Estacion)) AS bieF_No_Estacion"
        strSQL &= ", LTrim(RTrim(bieF_Placa_Anterior)) AS bieF_Placa_Anterior"
        strSQL &= ", LTrim(RTrim(bieF_Etiq_Provisional)) AS bieF_Etiq_Provisional"
        strSQL &= ", LTrim(RTrim(bieF_Tag)) AS bieF_Tag"
        strSQL &= ", LTrim(RTrim(bieF_Descripcion)) AS bieF_Descripcion"
        strSQL &= ", LTrim(RTrim(bieF_Marca)) AS bieF_Marca"
        strSQL &= ", LTrim(RTrim(bieF_Modelo)) AS bieF_Modelo"
        strSQL &= ", LTrim(RTrim(bieF_Estado_Conserv)) AS bieF_Estado_Conserv"
        strSQL &= ", LTrim(RTrim(bieF_Tipo_Usuario)) AS bieF_Tipo_Usuario"
        strSQL &= ", LTrim(RTrim(bieF_Observ)) AS bieF_Observ"
        strSQL &= ", LTrim(RTrim(bieF_No_Folio_Resguardo)) AS bieF_No_Folio_Resguardo"
        strSQL &= " FROM tblBien "
        strSQL &= " WHERE bieF_Tag = @Tag "

        cnConexion = pfAbrirConexionEx()
        daDatos = New SqlDataAdapter(strSQL, cnConexion)
        ' The tag is the raw line read from the inventory file, passed as a parameter.
        daDatos.SelectCommand.Parameters.AddWithValue("@Tag", pstrTag)
        dstDatos = New DataSet()

        Try
            ' A failed query is shown in a message box and is not rethrown to the caller.
            ' dgrdBienes then keeps its earlier content.
            daDatos.Fill(dstDatos, "Bien")

            dgrdBienes.AutoGenerateColumns = False
            dgrdBienes.AllowUserToAddRows = False
            dgrdBienes.AllowUserToDeleteRows = False
            dgrdBienes.AllowUserToOrderColumns = False
            dgrdBienes.AllowUserToResizeRows = False
            dgrdBienes.Columns.Clear()

            dgrdBienes.DataSource = dstDatos.Tables("Bien")

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieIdBien", "IdBien")
            dgrdBienes.Columns.Add("bieC_Cons_Original", "Consecutivo Original")
            dgrdBienes.Columns.Add("bieC_Cia", "Cía.")
            dgrdBienes.Columns.Add("bieC_No_Activo_SOLOMON", "No. Activo SOLOMON")
            dgrdBienes.Columns.Add("bieC_Fecha_Adquisicion", "Fecha Adquisición")
            dgrdBienes.Columns.Add("bieC_CentroCostos", "Centro Costos")
            dgrdBienes.Columns.Add("bieC_Codigo_Equipo", "C. Equipo")
            dgrdBienes.Columns.Add("bieC_Serie", "Serie")
            dgrdBienes.Columns.Add("bieC_Status_Baja", "Status Baja")
            dgrdBienes.Columns.Add("bieC_Fecha_Baja", "Fecha Baja")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieIdBien").DataPropertyName = "bieIdBien"
            dgrdBienes.Columns("bieC_Cons_Original").DataPropertyName = "bieC_Cons_Original"
            dgrdBienes.Columns("bieC_Cia").DataPropertyName = "bieC_Cia"
            dgrdBienes.Columns("bieC_No_Activo_SOLOMON").DataPropertyName = "bieC_No_Activo_SOLOMON"
            dgrdBienes.Columns("bieC_Fecha_Adquisicion").DataPropertyName = "bieC_Fecha_Adquisicion"
            dgrdBienes.Columns("bieC_CentroCostos").DataPropertyName = "bieC_CentroCostos"
            dgrdBienes.Columns("bieC_Codigo_Equipo").DataPropertyName = "bieC_Codigo_Equipo"
            dgrdBienes.Columns("bieC_Serie").DataPropertyName = "bieC_Serie"
            dgrdBienes.Columns("bieC_Status_Baja").DataPropertyName = "bieC_Status_Baja"
            dgrdBienes.Columns("bieC_Fecha_Baja").DataPropertyName = "bieC_Fecha_Baja"

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieC_Factura", "Factura")
            dgrdBienes.Columns.Add("bieC_Meses_de_Vida", "Meses de Vida")
            dgrdBienes.Columns.Add("bieC_Status_Activo", "Status Activo")
            dgrdBienes.Columns.Add("bieC_Tipo_Dep", "Tipo Dep.")
            dgrdBienes.Columns.Add("bieC_Fecha_Inicio_Dep", "Fecha Inicio Dep.")
            dgrdBienes.Columns.Add("bieC_Porc_Dep", "% Dep.")
            dgrdBienes.Columns.Add("bieC_Clase_Activo", "Clase Activo")
            dgrdBienes.Columns.Add("bieC_MOI", "MOI")
            dgrdBienes.Columns.Add("bieC_Dep_Mens", "Dep. Mens")
            dgrdBienes.Columns.Add("bieC_Dep_Anual", "Dep. Anual")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieC_Fecha_Baja").DataPropertyName = "bieC_Fecha_Baja"
            dgrdBienes.Columns("bieC_Factura").DataPropertyName = "bieC_Factura"
            dgrdBienes.Columns("bieC_Meses_de_Vida").DataPropertyName = "bieC_Meses_de_Vida"
            dgrdBienes.Columns("bieC_Status_Activo").DataPropertyName = "bieC_Status_Activo"
            dgrdBienes.Columns("bieC_Tipo_Dep").DataPropertyName = "bieC_Tipo_Dep"
            dgrdBienes.Columns("bieC_Fecha_Inicio_Dep").DataPropertyName = "bieC_Fecha_Inicio_Dep"
            dgrdBienes.Columns("bieC_Porc_Dep").DataPropertyName = "bieC_Porc_Dep"
            dgrdBienes.Columns("bieC_Clase_Activo").DataPropertyName = "bieC_Clase_Activo"
            dgrdBienes.Columns("bieC_MOI").DataPropertyName = "bieC_MOI"
            dgrdBienes.Columns("bieC_Dep_Mens").DataPropertyName = "bieC_Dep_Mens"
            dgrdBienes.Columns("bieC_Dep_Anual").DataPropertyName = "bieC_Dep_Anual"

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieC_Dep_Acumulada", "Dep. Acumulada")
            dgrdBienes.Columns.Add("bieC_Valor_Libros", "Valor en Libros")
            dgrdBienes.Columns.Add("bieCN_Tipo_Concil", "Tipo Conciliacion")
            dgrdBienes.Columns.Add("bieF_Cons", "Consecutivo")
            dgrdBienes.Columns.Add("bieF_Fecha_Inventario", "Fecha Ultimo Inventario")
            dgrdBienes.Columns.Add("bieF_Nombre_Usuario", "Nombre Usuario")
            dgrdBienes.Columns.Add("bieF_Puesto", "Puesto")
            dgrdBienes.Columns.Add("bieF_Area", "Area")
            dgrdBienes.Columns.Add("bieF_Empresa", "Empresa")
            dgrdBienes.Columns.Add("bieF_Ubicacion", "Ubicacion")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieC_Dep_Acumulada").DataPropertyName = "bieC_Dep_Acumulada"
            dgrdBienes.Columns("bieC_Valor_Libros").DataPropertyName = "bieC_Valor_Libros"
            dgrdBienes.Columns("bieCN_Tipo_Concil").DataPropertyName = "bieCN_Tipo_Concil"
            dgrdBienes.Columns("bieF_Cons").DataPropertyName = "bieF_Cons"
            dgrdBienes.Columns("bieF_Fecha_Inventario").DataPropertyName = "bieF_Fecha_Inventario"
            dgrdBienes.Columns("bieF_Nombre_Usuario").DataPropertyName = "bieF_Nombre_Usuario"
            dgrdBienes.Columns("bieF_Puesto").DataPropertyName = "bieF_Puesto"
            dgrdBienes.Columns("bieF_Area").DataPropertyName = "bieF_Area"
            dgrdBienes.Columns("bieF_Empresa").DataPropertyName = "bieF_Empresa"
            dgrdBienes.Columns("bieF_Ubicacion").DataPropertyName = "bieF_Ubicacion"

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieF_Clave_Region", "Clave Región")
            dgrdBienes.Columns.Add("bieF_No_Edificio", "No. Edificio")
            dgrdBienes.Columns.Add("bieF_Piso", "Piso")
            dgrdBienes.Columns.Add("bieF_Centro_Costos", "Centro de Costos")
            dgrdBienes.Columns.Add("bieF_No_Empleado", "No. Empleado")
            dgrdBienes.Columns.Add("bieF_No_Extension", "No. Extension")
            dgrdBienes.Columns.Add("bieF_No_Estacion", "No. Estacion")
            dgrdBienes.Columns.Add("bieF_Placa_Anterior", "Placa Anterior")
            dgrdBienes.Columns.Add("bieF_Etiq_Provisional", "Etiq. Provisional")
            dgrdBienes.Columns.Add("bieF_Tag", "Tag")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieF_Clave_Region").DataPropertyName = "bieF_Clave_Region"
            dgrdBienes.Columns("bieF_No_Edificio").DataPropertyName = "bieF_No_Edificio"
            dgrdBienes.Columns("bieF_Piso").DataPropertyName = "bieF_Piso"
            dgrdBienes.Columns("bieF_Centro_Costos").DataPropertyName = "bieF_Centro_Costos"
            dgrdBienes.Columns("bieF_No_Empleado").DataPropertyName = "bieF_No_Empleado"
            dgrdBienes.Columns("bieF_No_Extension").DataPropertyName = "bieF_No_Extension"
            dgrdBienes.Columns("bieF_No_Estacion").DataPropertyName = "bieF_No_Estacion"
            dgrdBienes.Columns("bieF_Placa_Anterior").DataPropertyName = "bieF_Placa_Anterior"
            dgrdBienes.Columns("bieF_Etiq_Provisional").DataPropertyName = "bieF_Etiq_Provisional"
            dgrdBienes.Columns("bieF_Tag").DataPropertyName = "bieF_Tag"

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdBienes.Columns.Add("bieF_Descripcion", "Descripcion")
            dgrdBienes.Columns.Add("bieF_Marca", "Marca")
            dgrdBienes.Columns.Add("bieF_Modelo", "Modelo")
            dgrdBienes.Columns.Add("bieF_Estado_Conserv", "Estado Conserv.")
            dgrdBienes.Columns.Add("bieF_Tipo_Usuario", "Tipo Usuario")
            dgrdBienes.Columns.Add("bieF_Observ", "Observ.")
            dgrdBienes.Columns.Add("bieF_No_Folio_Resguardo", "No. Folio Resguardo")

            'ASIGNAR CAMPOS AL DATAGRID      
            dgrdBienes.Columns("bieF_Descripcion").DataPropertyName = "bieF_Descripcion"
            dgrdBienes.Columns("bieF_Marca").DataPropertyName = "bieF_Marca"
            dgrdBienes.Columns("bieF_Modelo").DataPropertyName = "bieF_Modelo"
            dgrdBienes.Columns("bieF_Estado_Conserv").DataPropertyName = "bieF_Estado_Conserv"
            dgrdBienes.Columns("bieF_Tipo_Usuario").DataPropertyName = "bieF_Tipo_Usuario"
            dgrdBienes.Columns("bieF_Observ").DataPropertyName = "bieF_Observ"
            dgrdBienes.Columns("bieF_No_Folio_Resguardo").DataPropertyName = "bieF_No_Folio_Resguardo"

        Catch ExceptionObject As Exception
            MessageBox.Show(ExceptionObject.Message)
        Finally
            daDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds dgrdLista for one inventory file in three phases: reads found among the area's assets
    ''' (OK), reads found in tblBien under another area (status is that area), and reads not in
    ''' tblBien (Tag Inexistente). Any error ends the load with the rows already added and shows the
    ''' error message.
    ''' </summary>
    Public Sub lfCargarListaTags(ByVal pstrArea As String)
        ' pstrArea is both the file name (without .a3k) in the inventory folder and the area whose
        ' assets lfCargarBienesXArea has already placed in dgrdBienes. lstTags works as the queue
        ' of unresolved reads: each phase removes the reads it places, so the next phase sees only
        ' what is left.
        Dim oStream As StreamReader
        Dim strArchivo As String
        Dim strLinea As String
        Dim strLineas() As String
        Dim intLinea As Integer
        Dim intColumna As Integer
        Dim intFila As Integer
        Dim strInfoTag As String
        Dim strInfoTagSplitted() As String

        Try
            strArchivo = GetSetting("ControldeActivos", "General", "CarpetaInventarios") & "\"

            ' The path is rebuilt from the same setting that lfCargarInventarios used, so the
            ' selected list entry maps back to folder\area.a3k.
            strArchivo &= pstrArea & ".a3k"

            ' The whole file is read into memory at once; File.OpenText reads it as UTF-8 text. If
            ' the file cannot be opened, the catch reports it before lstTags or any label has been
            ' changed.
            oStream = File.OpenText(strArchivo)
            strLinea = oStream.ReadToEnd()
            oStream.Close()

            ' The file holds one tag read per CRLF-terminated line. Splitting on CRLF leaves one
            ' extra piece after the last separator: for A CRLF B CRLF the pieces are A, B and an
            ' empty string.
            strLineas = Split(strLinea, CStr(vbCrLf))

            lstTags.Items.Clear()

            ' Stopping at UBound - 1 drops that last piece, so a trailing CRLF adds no empty read;
            ' a final line without a CRLF is dropped as well. Blank lines inside the file are kept
            ' as reads, and a tag repeated in the file is added once for each occurrence.
            For intLinea = 0 To UBound(strLineas) - 1

                lstTags.Items.Add(strLineas(intLinea))

            Next

            lblInventario.Text = strArchivo
            ' lblTagsLeidos counts every read taken from the file. The OK, out-of-place and
            ' unknown counters restart at zero, and each phase adds one for every read it
            ' resolves, so the three sum to the read count when the method finishes without error.
            lblTagsLeidos.Text = CStr(lstTags.Items.Count)
            lblTagsOk.Text = "0"
            lblTagsFueradeLugar.Text = "0"
            lblTagsDesconocidos.Text = "0"

            'CARGAR ENCABEZADOS 
            dgrdLista.AutoGenerateColumns = False
            ' dgrdLista is unbound: its rows are added below as string arrays, which is why the
            ' columns must exist first.
            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False
            dgrdLista.Columns.Clear()

            'CREACION DE COLUMNAS EN EL DATAGRID      
            dgrdLista.Columns.Add("TagLeido", "TagLeido")
            ' Each dgrdLista row holds the read tag, then a status text, then one cell per
            ' dgrdBienes column in that grid's order. With the 47 asset columns this makes 49
            ' columns, the A to AW width that the export writes.
            dgrdLista.Columns.Add("Status", "Status")

            'CREACION DE COLUMNAS EN EL DATAGRID      
            For intColumna = 0 To dgrdBienes.ColumnCount - 1
                ' Copying the names and header texts from dgrdBienes keeps both grids in step.
                ' This requires dgrdBienes to have been built by lfCargarBienesXArea; otherwise
                ' the bieIdBien lookup just below finds no column and the catch ends the load.
                dgrdLista.Columns.Add(dgrdBienes.Columns(intColumna).Name, dgrdBienes.Columns(intColumna).HeaderText)
            Next

            ' The internal id stays in each row but is not shown.
            dgrdLista.Columns("bieIdBien").Visible = False

            'CONSECUTIVO DE LECTURAS 
            For intLinea = lstTags.Items.Count - 1 To 0 Step -1

                'CONSECUTIVO DE FILAS 
                For intFila = 0 To dgrdBienes.RowCount - 1
                    ' Reads are walked from last to first, so RemoveAt on the current index leaves
                    ' the earlier, not yet visited indices intact. Assets with a null tag are
                    ' skipped before the comparison, which is plain equality between the cell
                    ' value and the read text.
                    If Not IsDBNull(dgrdBienes.Rows(intFila).Cells("bieF_Tag").Value) AndAlso dgrdBienes.Rows(intFila).Cells("bieF_Tag").Value = lstTags.Items(intLinea) Then
                        ' A match builds a tab-joined line: the read, OK, then each asset cell.
                        ' Splitting that line gives the array dgrdLista.Rows.Add expects, one
                        ' element per column in order.
                        strInfoTag = lstTags.Items(intLinea) & vbTab & "OK"

                        For intColumna = 0 To dgrdBienes.ColumnCount - 1
                            strInfoTag += vbTab & dgrdBienes.Rows(intFila).Cells(intColumna).Value
                        Next

                        strInfoTagSplitted = Split(strInfoTag, CStr(vbTab))
                        dgrdLista.Rows.Add(strInfoTagSplitted)
                        ' The matched asset row is removed from dgrdBienes, so one asset satisfies
                        ' at most one read. If the file lists tag T twice, the later line (visited
                        ' first) takes the asset. The earlier line then finds nothing here and
                        ' falls through to the database lookup below.
                        dgrdBienes.Rows.Remove(dgrdBienes.Rows(intFila))
                        lstTags.Items.RemoveAt(intLinea)
                        lblTagsOk.Text = CStr(Val(lblTagsOk.Text) + 1)
                        ' Exit For stops the row scan right after the removal, so intFila is never
                        ' used against the shortened row collection.
                        Exit For
                    End If
                Next

            Next

            'CARGAR TAGS NO ENCONTRADOS Y QUE ESTEN EN BASE DE DATOS
            For intLinea = lstTags.Items.Count - 1 To 0 Step -1

                ' Reads still left match none of the area's remaining assets. Each one reloads
                ' dgrdBienes from the database by tag, which replaces the area rows that were
                ' still in the grid.
                lfCargarBienesXTag(CStr(lstTags.Items(intLinea)))

                If dgrdBienes.RowCount > 0 Then
                    ' A tag found in tblBien gets the first matching asset's bieF_Area as its
                    ' status text instead of OK. Only row 0 is used, even if several assets share
                    ' the tag. A repeated read from the first phase also lands here, with the
                    ' selected area's own name as its status.
                    strInfoTag = lstTags.Items(intLinea) & vbTab & dgrdBienes.Rows(0).Cells("bieF_Area").Value

                    For intColumna = 0 To dgrdBienes.ColumnCount - 1
                        strInfoTag += vbTab & dgrdBienes.Rows(0).Cells(intColumna).Value
                    Next

                    strInfoTagSplitted = Split(strInfoTag, CStr(vbTab))
                    dgrdLista.Rows.Add(strInfoTagSplitted)
                    ' Removing the found reads leaves lstTags holding only tags with no tblBien
                    ' row at all, for the last phase.
                    lstTags.Items.RemoveAt(intLinea)
                    lblTagsFueradeLugar.Text = CStr(Val(lblTagsFueradeLugar.Text) + 1)
                End If
            Next

            'CARGAR TAGS NO ENCONTRADOS Y QUE NO ESTEN EN BASE DE DATOS
            For intLinea = lstTags.Items.Count - 1 To 0 Step -1

                ' These rows fill only the first two cells; the asset columns stay empty. After
                ' this loop lstTags is empty.
                strInfoTag = lstTags.Items(intLinea) & vbTab & "Tag Inexistente"
                strInfoTagSplitted = Split(strInfoTag, CStr(vbTab))
                dgrdLista.Rows.Add(strInfoTagSplitted)
                lstTags.Items.RemoveAt(intLinea)
                lblTagsDesconocidos.Text = CStr(Val(lblTagsDesconocidos.Text) + 1)

            Next

        Catch ExceptionObject As Exception
            MessageBox.Show(ExceptionObject.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies dgrdLista into a new workbook based on the template named in the PlantillaInventario
    ''' setting, 500 grid rows per call to lfExportarFilasListado. It then shows the Excel window to
    ''' the user. The workbook is neither saved nor closed here, and Excel keeps running after the
    ''' method returns.
    ''' </summary>
    Private Sub lfExportarListado()
        '---------------------------------------------------------------------------------------
        ' Procedure : lfExportarListado
        ' DateTime  : 20/06/2008 13:37
        ' Purpose   : Permite exportar a excel el listado de bienes del inventario
        '---------------------------------------------------------------------------------------
        Dim xlApplication As Excel.ApplicationClass
        Dim xlWorkBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet
        Dim strPlantilla As String
        Dim intIter As Integer
        Dim intPaging As Integer

        ' Nothing is exported until an inventory has been chosen, because only the load methods
        ' give dgrdBienes a DataSource.
        If dgrdBienes.DataSource Is Nothing Then
            Exit Sub
        End If

        'IMPORTAR INFORMACION DE PLANTILLA PARA LLENADO DE ARCHIVO
        strPlantilla = GetSetting("ControldeActivos", "General", "PlantillaInventario")

        ' A missing template file is reported through lfPlantillaNoEncontrada, and the export
        ' stops before Excel is started.
        If My.Computer.FileSystem.FileExists(strPlantilla) = False Then
            lfPlantillaNoEncontrada(True, Text)
            Exit Sub
        End If

        'ABRIR DOCUMENTO PARA PROCESAMIENTO
        xlApplication = New Excel.ApplicationClass
        ' Workbooks.Add with a file path creates a new, unsaved workbook from that file, so the
        ' template itself is not modified.
        xlWorkBook = xlApplication.Workbooks.Add(strPlantilla)
        ' The data goes to the template's first sheet. This export never writes rows 1 to 12, so
        ' whatever the template holds there is kept.
        xlSheet = xlWorkBook.Worksheets(1)

        'EXPORTAR BITACORA
        intPaging = 500
        ' The bar advances once per block. For 1200 rows, Maximum = CInt(1200 / 500 + 1) =
        ' CInt(3.4) = 3, and the loop runs for blocks starting at 0, 500 and 1000, which leaves
        ' the bar full.
        pgbProgreso.Visible = True
        pgbProgreso.Minimum = 0
        pgbProgreso.Maximum = CInt((dgrdLista.Rows.Count / intPaging) + 1)
        pgbProgreso.Value = 0
        For intIter = 0 To dgrdLista.Rows.Count - 1 Step intPaging
            ' Only the final block can be short. At intIter = 1000 with 1200 rows, 1000 + 500 - 1
            ' = 1499 is past the end, so intPaging becomes 200. The For step was fixed at 500 when
            ' the loop began, and no block follows, so this change affects only the last call.
            If (intIter + intPaging - 1) >= dgrdLista.Rows.Count Then
                intPaging = dgrdLista.Rows.Count - intIter
            End If
            ' The grid row index is also the sheet offset, so block rows land on sheet rows 13 +
            ' index: rows 1000 to 1199 go to sheet rows 1013 to 1212.
            lfExportarFilasListado(dgrdLista, xlSheet, intIter, intPaging, intIter)
            pgbProgreso.Value += 1
            ' DoEvents lets the form repaint the progress bar between blocks. It also handles any
            ' other pending input while the export runs.
            System.Windows.Forms.Application.DoEvents()
        Next

        ' lfExportarFilasListado leaves the last block selected; clearing it returns the grid to
        ' no selection.
        dgrdLista.ClearSelection()

        'MOSTRAR DOCUMENTO GENERADO
        xlApplication.Visible = True
        ' Excel is made visible only after every block is written, so the user does not watch the
        ' sheet fill.
        pgbProgreso.Visible = False

        'LIMPIAR OBJETOS USADOS
        xlSheet = Nothing
        ' Dropping these references does not close the workbook or quit Excel; the open window
        ' stays with the user.
        xlWorkBook = Nothing
        xlApplication = Nothing
    End Sub

    ''' <summary>
    ''' Writes grid rows pintRowIndex to pintRowIndex + pintRowCount - 1 to the worksheet, starting
    ''' at row 13 + pintxlRowIndex, in columns A to AW. The row text comes from selecting those rows
    ''' and asking the grid for its clipboard-format text: cells are separated by tabs and rows by
    ''' CRLF. Nothing is placed on the system clipboard.
    ''' </summary>
    Private Sub lfExportarFilasListado(ByVal pgrdGrid As DataGridView, ByVal pxlSheet As Excel.Worksheet, ByVal pintRowIndex As Integer, ByVal pintRowCount As Integer, ByVal pintxlRowIndex As Integer)
        '---------------------------------------------------------------------------------------
        ' Procedure : lfExportarFilasListado
        ' DateTime  : 20/06/2008 15:19
        ' Purpose   : Permite copiar un rango de filas a un archivo de excel
        '---------------------------------------------------------------------------------------
        Dim intRow As Integer
        Dim intCol As Integer
        Dim strGridRows() As String
        Dim strGridElements() As String
        Dim strPasteElement As String
        Dim strArrayData(,) As String

        ' Any earlier selection is cleared first, so the text holds only this block's rows.
        pgrdGrid.ClearSelection()

        ' pintRowCount must not reach past the last grid row, or Rows(intRow) fails;
        ' lfExportarListado shortens its final block for this reason.
        For intRow = pintRowIndex To pintRowIndex + pintRowCount - 1
            pgrdGrid.Rows(intRow).Selected = True
        Next

        'OBTENER FILAS E INFORMACION DE LA TABLA
        strPasteElement = pgrdGrid.GetClipboardContent().GetText()

        'DIVIDIR info de tabla en cada columna/row
        strGridRows = Split(strPasteElement, CStr(vbCrLf))
        strPasteElement = Nothing

        'DEFINICION DE TAMAÑO DE ARREGLO VACIO
        ReDim strArrayData(UBound(strGridRows), pgrdGrid.ColumnCount)

        'PROCESAMIENTO INDIVIDUAL DE CADA CELDA
        For intRow = 0 To UBound(strGridRows)
            ' Each text row is split on tabs into the matching array row. Pieces beyond
            ' ColumnCount - 1 are ignored, and a row with fewer pieces leaves its remaining array
            ' cells as Nothing. Filling one array and assigning it once to Range.Value writes the
            ' whole block in a single call rather than one call per cell.
            strGridElements = Split(strGridRows(intRow), CStr(vbTab))
            ' The target range is 49 columns wide (A to AW) and pintRowCount rows high. ReDim's
            ' upper bound is inclusive, so the array has one more column than the grid; that
            ' column and any rows beyond the range fall outside the range and are not written.
            For intCol = 0 To Math.Min(UBound(strGridElements), pgrdGrid.ColumnCount - 1)
                strArrayData(intRow, intCol) = strGridElements(intCol)
            Next intCol
        Next intRow

        'EXPORTAR DATOS AL DOCUMENTO
        pxlSheet.Range("A" & 13 + pintxlRowIndex, "AW" & (13 + pintxlRowIndex + pintRowCount - 1)).Value = strArrayData

        strGridElements = Nothing
        strGridRows = Nothing
    End Sub

    ''' <summary>
    ''' Resets the summary labels before any inventory is chosen, then lists the available inventory
    ''' files.
    ''' </summary>
    Private Sub frmInventarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInventario.Text = ""
        lblTagsLeidos.Text = "0"
        lblTagsOk.Text = "0"
        lblTagsFueradeLugar.Text = "0"
        lblTagsDesconocidos.Text = "0"
        lfCargarInventarios()
    End Sub

    Private Sub lstInventarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstInventarios.SelectedIndexChanged
        ' Both guards skip the loads when the list is empty or the selection has been cleared.
        If lstInventarios.Items.Count = 0 Then
            Exit Sub
        ElseIf lstInventarios.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' The order matters: lfCargarBienesXArea must fill dgrdBienes with the area's assets
        ' before lfCargarListaTags copies its columns and matches reads against its rows. The
        ' selected entry serves as both the area filter and the file name.
        lfCargarBienesXArea(CStr(lstInventarios.SelectedItem))
        lfCargarListaTags(CStr(lstInventarios.SelectedItem))
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        ' The wait cursor covers the whole export, including starting Excel and writing every
        ' block.
        Me.Cursor = Cursors.WaitCursor
        lfExportarListado()
        Me.Cursor = Cursors.Default
    End Sub


End Class
