' Lists the assets flagged ForzarResguardo together with their active custody folio, and lets the
' user assign, release, print, sign and view those custodies. cargagrid fills the grid and the two
' totals. Grid_RowEnter stores the current row's folio, and getrows/getrows2 turn the selected
' rows into a WHERE clause plus a pipe-terminated id list kept in form fields. Assignment passes
' those fields to frmempsis, release runs its updates here, and a spreadsheet import assigns
' employees by tag. Signing stores an uploaded PDF's bytes against the folio, viewing writes them
' to a temporary file and opens it, and release, import and signing reload the grid afterwards.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports System.Text

''' <summary>
''' The fields below are shared state between handlers, so a handler that reads them depends on the
''' one that last wrote them.
''' </summary>
Public Class frmResguardosSistemas
    Dim AccesoSQL As New AccesoBD
    ''' <summary>
    ''' SQL fragment of the form " where bieIdBien = a  or bieIdBien = b ", written by
    ''' getrows/getrows2 and appended directly to UPDATE statements.
    ''' </summary>
    Dim idsel As String = ""
    ''' <summary>
    ''' Selected ids joined with a trailing "|", e.g. "5|9|", passed to frmempsis.
    ''' </summary>
    Dim ids As String = ""
    ''' <summary>
    ''' Despite the name, holds the Folio_Resguardo text of the last entered grid row, or "" when it
    ''' has none; printing, signing and viewing all key on it.
    ''' </summary>
    Dim no_emp As String = ""
    Private Sub frmResguardosSistemas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call cargagrid()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch and refreshes the two totals in ListBox1; called at load and
    ''' after each data-changing action.
    ''' </summary>
    Public Sub cargagrid()
        Dim SQL As String
        SQL = ""
        SQL = SQL & " SELECT "
        SQL = SQL & " [bieIdBien]"
        ' Active folio per asset: the highest idFolio among detail rows not cancelled. It is NULL
        ' when every detail is cancelled, which shows as an empty cell that getrows and
        ' Grid_RowEnter treat as "no folio".
        SQL = SQL & ", ( select max(idFolio) from tblResguardos_sis inner join tbldetalles_res on idFolio=id_Resguardo where idBien = [bieIdBien] and iscancelado=0) as Folio_Resguardo"
        ' Signed flag of the asset's non-cancelled custody, filled by GuardarPdf; NULL when the
        ' asset has no active custody.
        SQL = SQL & ", ( select Firmado from tblResguardos_sis inner join tbldetalles_res on idFolio=id_Resguardo where idBien = [bieIdBien] and iscancelado=0) as Firmado"
        SQL = SQL & " ,[bieF_Tag] as TAG"
        SQL = SQL & " ,[bieF_Placa_Anterior] as TagAnterior"
        SQL = SQL & " ,[NombreDescripcion] as Descripcion"
        SQL = SQL & " ,[NombreMarca] as Marca"
        SQL = SQL & " ,[NombreModelo] as Modelo"
        SQL = SQL & " ,[bieC_Serie] AS Serie"
        SQL = SQL & " , bieF_OrdenCompra as OrdenCompra"
        SQL = SQL & " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        SQL = SQL & " ,NombreEmpresa as Empresa"
        SQL = SQL & " ,NombreUN as UnidadNegocio"
        SQL = SQL & " ,[NombreEdificio] as Edificio"
        SQL = SQL & " ,[NombrePiso] as Piso"
        SQL = SQL & " ,[NombreArea] as Area"
        SQL = SQL & " ,NombreCC as CentroCostos"
        SQL = SQL & " ,[NombreCA] AS ClaseActivo"
        SQL = SQL & " ,[NombreTP] as TipoPropiedad"
        SQL = SQL & " ,[NombreTA] AS TipoActivo"
        SQL = SQL & " ,[NombreUbicacion] as Ubicacion"
        SQL = SQL & " ,[NombreRegion] as Region"
        SQL = SQL & " ,[NombreEstacion] as Estacion"
        SQL = SQL & " ,[bieF_Fecha_Inventario]as FechaInventario"
        SQL = SQL & " ,bieC_Fecha_Adquisicion as Fecha_de_Alta"
        SQL = SQL & " ,[funNombre_Usuario]"
        SQL = SQL & " ,funNo_Empleado"
        SQL = SQL & " FROM [tblBien]"
        ' LEFT JOIN keeps assets that have no employee assigned, while every INNER JOIN below
        ' drops assets missing any catalog link, so an asset with a bad area or model id never
        ' appears.
        SQL = SQL & " LEFT JOIN tblFuncSistemas"
        SQL = SQL & " on tblBien.bieF_No_Empleado = tblFuncSistemas.[funNo_Empleado]"
        SQL = SQL & " INNER JOIN tblTipoActivo"
        SQL = SQL & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        SQL = SQL & " INNER JOIN tblClaseActivo"
        SQL = SQL & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        SQL = SQL & " INNER JOIN tblArea"
        SQL = SQL & " on tblBien.bieF_Area = tblArea.idArea"
        SQL = SQL & " INNER JOIN tblPiso"
        SQL = SQL & " on tblBien.bieF_Piso = tblPiso.idPiso"
        SQL = SQL & " INNER JOIN tblEdificio"
        SQL = SQL & " on tblEdificio.idEdificio = tblPiso.idEdificio"
        SQL = SQL & " INNER JOIN tblUbicacion"
        SQL = SQL & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        SQL = SQL & " INNER JOIN tblRegion"
        SQL = SQL & " on tblUbicacion.idRegion = tblRegion.idRegion"
        SQL = SQL & " INNER JOIN tblCentroCostos"
        SQL = SQL & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        SQL = SQL & " INNER JOIN tblUnidadNegocio"
        SQL = SQL & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        SQL = SQL & " INNER JOIN tblEmpresa"
        SQL = SQL & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        SQL = SQL & " INNER JOIN tblEstacion"
        SQL = SQL & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        SQL = SQL & " INNER JOIN tblDescripcion"
        SQL = SQL & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        SQL = SQL & " INNER JOIN tblModelo"
        SQL = SQL & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        SQL = SQL & " INNER JOIN tblMarca"
        SQL = SQL & " on tblMarca.idMarca = tblBien.bieF_Marca"
        SQL = SQL & " INNER JOIN tblTipoPropiedad"
        SQL = SQL & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        ' Only force-custody assets are listed; the import applies the same filter, so it can only
        ' assign assets that would appear here.
        SQL = SQL & " where ForzarResguardo = 1"
        Dim cnBDatos As SqlConnection = AccesoSQL.CadenaSQL()
        Dim data As New DataTable
        Using cComando As New SqlCommand(SQL, cnBDatos)

            ' Fill runs between an explicit Open and Close of the connection obtained from
            ' AccesoBD.
            Using sdata As New SqlDataAdapter(cComando)
                cComando.Connection.Open()
                sdata.Fill(data)
                cComando.Connection.Close()
            End Using
        End Using

        Grid.DataSource = data

        ListBox1.Items.Clear()
        Dim tbienes As String = ""
        Dim tresguard As String

        ' Subtracts one from the grid row count, which discounts the blank new-row placeholder
        ' when the grid allows adding rows, e.g. 40 assets plus the placeholder gives RowCount 41
        ' and reports 40.
        tbienes = Grid.RowCount - 1

        SQL = SQL & " SELECT "
        SQL = SQL & " count(bieIdBien) as total"

        SQL = SQL & " FROM [tblBien]"
        SQL = SQL & " LEFT JOIN tblFuncSistemas"
        SQL = SQL & " on tblBien.bieF_No_Empleado = tblFuncSistemas.[funNo_Empleado]"
        SQL = SQL & " INNER JOIN tblTipoActivo"
        SQL = SQL & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        SQL = SQL & " INNER JOIN tblClaseActivo"
        SQL = SQL & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        SQL = SQL & " INNER JOIN tblArea"
        SQL = SQL & " on tblBien.bieF_Area = tblArea.idArea"
        SQL = SQL & " INNER JOIN tblPiso"
        SQL = SQL & " on tblBien.bieF_Piso = tblPiso.idPiso"
        SQL = SQL & " INNER JOIN tblEdificio"
        SQL = SQL & " on tblEdificio.idEdificio = tblPiso.idEdificio"
        SQL = SQL & " INNER JOIN tblUbicacion"
        SQL = SQL & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        SQL = SQL & " INNER JOIN tblRegion"
        SQL = SQL & " on tblUbicacion.idRegion = tblRegion.idRegion"
        SQL = SQL & " INNER JOIN tblCentroCostos"
        SQL = SQL & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        SQL = SQL & " INNER JOIN tblUnidadNegocio"
        SQL = SQL & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        SQL = SQL & " INNER JOIN tblEmpresa"
        SQL = SQL & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        SQL = SQL & " INNER JOIN tblEstacion"
        SQL = SQL & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        SQL = SQL & " INNER JOIN tblDescripcion"
        SQL = SQL & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        SQL = SQL & " INNER JOIN tblModelo"
        SQL = SQL & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        SQL = SQL & " INNER JOIN tblMarca"
        SQL = SQL & " on tblMarca.idMarca = tblBien.bieF_Marca"
        SQL = SQL & " INNER JOIN tblTipoPropiedad"
        SQL = SQL & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        SQL = SQL & " where funNombre_Usuario <> ''"

        ' The custody total counts detail rows that are not cancelled across all assets, so it is
        ' independent of the ForzarResguardo filter used for the asset total.
        SQL = "select COUNT(idbien) as total from tbldetalles_res where iscancelado=0"
        tresguard = getdato(SQL, "total")

        ListBox1.Items.Add("Total de Bienes: " & tbienes)
        ListBox1.Items.Add("Total Resguardados: " & tresguard)

    End Sub

    ''' <summary>
    ''' Selection reader for release: builds idsel and ids from every selected row without checking
    ''' folios or asking for confirmation, and returns False after warning when nothing is selected.
    ''' </summary>
    Private Function getrows2() As Boolean
        Dim idx As Integer = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If idx > 0 Then
            idsel = ""
            ids = ""
            Dim msgr As New StringBuilder()
            Dim j As Integer

            For j = 0 To idx - 1
                If j = 0 Then
                    ' Each id is concatenated as its grid value, so two selected ids 5 and 9 give
                    ' " where bieIdBien = 5  or bieIdBien = 9 ".
                    idsel = " where bieIdBien = " & Grid.SelectedRows(j).Cells("bieIdBien").Value & " "
                Else
                    idsel = idsel & " or bieIdBien = " & Grid.SelectedRows(j).Cells("bieIdBien").Value & " "
                End If
                ids = ids & Grid.SelectedRows(j).Cells("bieIdBien").Value & "|"
            Next
            Return True
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Selection reader for assignment: like getrows2 but refuses the whole selection if any row
    ''' already has an active folio, then asks for confirmation and returns True only on Yes.
    ''' </summary>
    Private Function getrows() As Boolean

        Dim idx As Integer = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If idx > 0 Then
            idsel = ""
            ids = ""
            Dim msgr As New StringBuilder()
            Dim j As Integer
            For j = 0 To idx - 1
                ' Val of an empty cell's text is 0, so rows whose folio subquery returned NULL
                ' pass; any positive folio aborts before the remaining rows are read.
                If Val(Grid.SelectedRows(j).Cells("Folio_Resguardo").Value.ToString()) > 0 Then
                    MessageBox.Show("Ha seleccionado bienes que tienen folios activos, liberelos antes de continuar")
                    getrows = False
                    ' Jumps past the prompt with the function result set to False; idsel and ids
                    ' keep whatever was built from the rows before the rejected one.
                    GoTo getreturn
                End If
                If j = 0 Then
                    idsel = " where bieIdBien = " & Grid.SelectedRows(j).Cells("bieIdBien").Value & " "
                Else
                    idsel = idsel & " or bieIdBien = " & Grid.SelectedRows(j).Cells("bieIdBien").Value & " "
                End If
                ids = ids & Grid.SelectedRows(j).Cells("bieIdBien").Value & "|"

            Next

            Dim msgboxres As Integer
            msgboxres = MessageBox.Show("Desea asignarle un usuario a todos los bines seleccionados?", "TortebexTrack", MessageBoxButtons.YesNo)
            If msgboxres = DialogResult.Cancel Then
                MessageBox.Show("Cancel pressed")
            ElseIf msgboxres = DialogResult.No Then
                MessageBox.Show("Proceso cancelado")
                Return False
            ElseIf msgboxres = DialogResult.Yes Then
                Return True
            End If
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
getreturn:
    End Function

    ''' <summary>
    ''' Hands the selection to frmempsis through its ids and datos members and shows it as an MDI
    ''' child of frmPrincipalEx, so the assignment itself happens in that form.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        If getrows() Then
            With frmempsis
                .ids = ids
                .datos = idsel
                .MdiParent = frmPrincipalEx
                .StartPosition = FormStartPosition.CenterScreen
                .Show()

            End With

        End If
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Imports custody assignments from a workbook: each row's TAG picks an asset and its EMPLEADO
    ''' picks an employee, whose data is copied onto the asset with folio 'SIS'.
    ''' </summary>
    Private Sub tsbResguardo_Click(sender As Object, e As EventArgs) Handles tsbResguardo.Click

        Try

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim importa As New OpenFileDialog
            Dim Path As String
            Dim existia As Integer = 0
            Dim noexistia As Integer = 0
            Dim error1 As Integer = 0

            importa.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
            importa.FilterIndex = 1
            importa.Title = "Import data from Excel file"

            ' The summary message and grid reload below run even when the dialog is dismissed,
            ' then reporting zero counts.
            If importa.ShowDialog() = DialogResult.OK Then
                Path = importa.FileName
                Application.DoEvents()
                Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & Path & " '; Extended Properties=Excel 8.0;")
                ' Reads the sheet named Resguardo; its header row must supply the TAG and EMPLEADO
                ' columns used below.
                Dim da As New OleDbDataAdapter("select * from [Resguardo$]", cn)
                ' The mapping only renames the filled table, and the loop reads it by index, so
                ' the name "Test" has no effect.
                da.TableMappings.Add("Table", "Test")
                Dim dsExcel As New DataSet()
                da.Fill(dsExcel)

                Dim consulta As String = ""

                ' Each row costs one count query, one employee existence query, one employee fetch
                ' and the update, run one by one.
                For Each oRow As DataRow In dsExcel.Tables(0).Rows
                    Dim unidad As String = oRow("TAG").ToString().Trim.ToUpper.Trim
                    ' A row with a blank TAG ends the import through Exit For, so any rows after
                    ' the first blank one are ignored.
                    If oRow("TAG").ToString().Trim.ToUpper().Length > 0 Then
                        consulta = ""
                        consulta = consulta & " SELECT "
                        consulta = consulta & " count(bieIdBien) as total"

                        consulta = consulta & " FROM [tblBien]"
                        consulta = consulta & " LEFT JOIN tblFuncSistemas"
                        consulta = consulta & " on tblBien.bieF_No_Empleado = tblFuncSistemas.[funNo_Empleado]"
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
                        ' Single quotes in the tag are doubled before being embedded, so a tag
                        ' such as AB'1 becomes 'AB''1' inside the literal.
                        consulta = consulta & " where ForzarResguardo =1 and bief_tag='" & unidad.Replace("'", "''") & "'"

                        If Val(getdato(consulta, "total")) > 0 Then
                            Application.DoEvents()
                            Dim res As String = ""
                            ' The employee number is trimmed and upper-cased before the lookup, so
                            ' it must be stored that way in tblFuncSistemas to match.
                            If Val(getdato("select count(funNo_Empleado) as dato from tblFuncSistemas where funNo_Empleado='" & oRow("EMPLEADO").ToString().Trim.ToUpper().Replace("'", "''") & "'", "dato")) > 0 Then
                                ' getdatos2 is asked for 5 columns and its result is split on "|";
                                ' indexes 0 to 3 map to name, position, number and extension, and
                                ' the mail column is not used.
                                Dim faux() As String = getdatos2("select [funNombre_Usuario],[funPuesto],[funNo_Empleado],[funExtension],fun_mail from tblFuncSistemas where funNo_Empleado = '" & oRow("EMPLEADO").ToString().Trim.ToUpper().Replace("'", "''") & "'", 5).Split("|")
                                ' Every row whose tag matches is updated, so duplicate tags in
                                ' tblBien all receive the same employee.
                                res = "update tblBien set  
bieF_Nombre_Usuario = '" & faux(0).Replace("'", "''") & "', 
bieF_Puesto = '" & faux(1).Replace("'", "''") & "' , 
bieF_No_Empleado = '" & faux(2).Replace("'", "''") & "', 
bieF_No_Extension = '" & faux(3).Replace("'", "''") & "', 
bieF_No_Folio_Resguardo = 'SIS' 
 where bief_tag='" & oRow("TAG").ToString().Trim.ToUpper().Replace("'", "''") & "'"
                                pfExecQuery(res, Nothing)
                                res = pfExecQuery(res, Nothing)
                                ' The result string is tested for "-" before "0", so a value
                                ' containing both is counted only in existia; only noexistia and
                                ' error1 appear in the final summary.
                                If res.Contains("-") Then
                                    existia += 1
                                ElseIf res.Contains("0") Then
                                    error1 += 1
                                    MessageBox.Show("Error con no. empleado: " & oRow("EMPLEADO").ToString().Trim.ToUpper())
                                Else
                                    noexistia += 1
                                End If
                            Else
                                ' Unknown employees are reported one message box per row and are
                                ' not counted in any total.
                                MessageBox.Show("El número de empleado " & oRow("EMPLEADO").ToString().Trim.ToUpper() & " no se encuentra en el sistema")
                            End If
                        Else
                            MessageBox.Show("El bien con tag " & oRow("TAG").ToString().Trim.ToUpper() & ", no existe o no se puede asignar por este medio")
                        End If
                    Else
                        Exit For
                    End If
                Next

            End If

            ' Reports noexistia as "Detectados" and error1 as "Errores"; the cursor is restored
            ' only on this path.
            MessageBox.Show("Importación finalizado con éxito." & vbCrLf & "Detectados: " & noexistia & vbCrLf & "Errores: " & error1 & vbCrLf)
            Call cargagrid()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error al importar los datos " & ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Caches the entered row's folio so the print, sign and view buttons do not read the grid
    ''' themselves.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        Try
            no_emp = Grid.Rows(e.RowIndex).Cells("Folio_Resguardo").Value.ToString.Trim
        Catch ex As Exception
            ' A cell whose Value is Nothing makes ToString throw; the catch clears the cached
            ' folio instead.
            no_emp = ""
        End Try

    End Sub

    ''' <summary>
    ''' Prints the custody document for the cached folio through frmFolios.impresguardo; an empty
    ''' folio only shows a message.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If no_emp.Length > 0 Then
            frmFolios.impresguardo(no_emp)
        Else
            MessageBox.Show("Seleccione nuevamente un dato de la lista")
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Releases custody of the selected assets in two steps: clears the employee fields on tblBien,
    ''' then marks their custody details as cancelled.
    ''' </summary>
    Private Sub btnLiberar_Click(sender As Object, e As EventArgs) Handles btnLiberar.Click
        If Not getrows2() Then
            Exit Sub
        End If
        Dim msgboxres As Integer
        msgboxres = MessageBox.Show("Está seguro que desea liberar el resguardo de los bienes seleccionados?", "TortebexTrack", MessageBoxButtons.YesNo)
        If msgboxres = DialogResult.Cancel Then
            MessageBox.Show("Cancel pressed")
            Exit Sub
        ElseIf msgboxres = DialogResult.No Then
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        ElseIf msgboxres = DialogResult.Yes Then
            pfExecQuery("update tblBien set  
bieF_Nombre_Usuario = '', 
bieF_Puesto = '' , 
bieF_No_Empleado = '', 
bieF_No_Extension = '', 
bieF_No_Folio_Resguardo = ''
" & idsel, Nothing)
            ' The detail table names the asset column idbien, so the same WHERE clause is reused
            ' by renaming, e.g. " where bieIdBien = 5 " becomes " where idbien = 5 ".
            Dim sel As String = idsel.Replace("bieIdBien", "idbien")
            ' The current user comes from the ControldeActivos/General/Usu application setting,
            ' mapped through lfidUser; Val turns a non-numeric result into 0.
            Dim usuario As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            ' Cancelling the details removes them from the iscancelado=0 subqueries, so after
            ' cargagrid the assets show no folio and can be assigned again.
            pfExecQuery("update tblDetalles_res set iscancelado = 1 , idcancel=" & Val(usuario) & " " & sel, Nothing)
            MessageBox.Show("Liberados con éxito")
            Call cargagrid()
        End If

    End Sub

    ''' <summary>
    ''' Reads the whole file into memory. ReDim takes an upper bound, hence the length less one.
    ''' </summary>
    Function EncodeFile(ByVal srcFile As String) As Object
        ' Returns the bytes typed as Object; btnfirmar converts them back to Byte() on assignment.
        ' An empty file gives ReDim encoded(-1), an empty array.
        Dim encoded() As Byte
        Dim fs As New FileStream(srcFile, FileMode.Open)
        ReDim encoded(fs.Length - 1)
        fs.Read(encoded, 0, fs.Length)
        fs.Close()
        Return encoded
    End Function


    ''' <summary>
    ''' Stores the signed PDF on the custody row matching Folio and sets Firmado to 1 in the same
    ''' parameterized update, which carries the binary content without any string quoting.
    ''' </summary>
    Function GuardarPdf(Folio As String, Pdf As Byte()) As Boolean
        Dim Conn As SqlConnection = pfAbrirConexionEx()
        Dim SQLExecute As String

        Conn.Open()

        SQLExecute = "UPDATE dbo.tblResguardos_sis SET Doc = @Doc, Firmado = 1 WHERE Id_Resguardo = @Folio"
        Dim cmd As New SqlCommand(SQLExecute, Conn)
        cmd.Parameters.AddWithValue("@Folio", Folio)
        cmd.Parameters.AddWithValue("@Doc", Pdf)
        Try
            ' True only when at least one custody row matched; a folio with no row reports the
            ' error message and returns False.
            If cmd.ExecuteNonQuery() > 0 Then
                MessageBox.Show("¡Acción realizada!", "Tortebex-Track", MessageBoxButtons.OK)
                Return True
            Else
                MessageBox.Show("¡Error al actualizar Resguardo!", "Tortebex-Track", MessageBoxButtons.OK)
                Return False
            End If
        Catch excbd As Exception
            MessageBox.Show("¡Error al actualizar Resguardo!", "Tortebex-Track", MessageBoxButtons.OK)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Signing needs an active folio on the current row; Val of "" is 0, so rows without a folio
    ''' are rejected before the file dialog opens.
    ''' </summary>
    Private Sub btnfirmar_Click(sender As Object, e As EventArgs) Handles btnfirmar.Click

        If Val(no_emp) <= 0 Then
            MessageBox.Show("No tiene folio para firmar, seleccione nuevamente")
            Exit Sub
        End If

        Dim cargapdf As New OpenFileDialog
        Dim Pdf As Byte()

        cargapdf.Filter = "PDF (*.pdf;)|*.pdf;)"

        If cargapdf.ShowDialog() = DialogResult.OK Then
            ' The whole chosen file is read into memory, then written to the database with the
            ' folio text as key.
            Pdf = EncodeFile(cargapdf.FileName)
            GuardarPdf(no_emp, Pdf)
        End If

        ' Reload runs even if the dialog was cancelled, and refreshes the Firmado column after a
        ' successful save.
        Call cargagrid()


    End Sub
    ''' <summary>
    ''' Writes the byte array to destFile unchanged; despite the parameter name, no Base64 decoding
    ''' takes place.
    ''' </summary>
    Public Sub DecodeFile(ByVal bt64 As Byte(), ByVal destFile As String)
        ' FileMode.CreateNew throws if the file exists, so any existing file is deleted first to
        ' let the write succeed.
        If File.Exists(destFile) Then
            File.Delete(destFile)
        End If
        Dim fs As New FileStream(destFile, FileMode.CreateNew)
        Dim ByteArrayFromString As Byte() = bt64
        fs.Write(ByteArrayFromString, 0, ByteArrayFromString.Length)
        fs.Close()
    End Sub
    ''' <summary>
    ''' Shows the stored signed PDF for the cached folio, which must be positive just as for
    ''' signing.
    ''' </summary>
    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        If Val(no_emp) <= 0 Then
            MessageBox.Show("No tiene folio a imprimirse, seleccione nuevamente")
            Exit Sub
        End If

        ' The folio is embedded as a quoted literal; the cached value comes from the grid's folio
        ' column.
        Dim tbl As DataTable = pfExecQuerySelect("SELECT Doc FROM tblResguardos_sis where id_resguardo = '" & no_emp & "'", Nothing).Tables(0)
        ' A random file name in the temp folder keeps repeated views from colliding, so each view
        ' leaves its own file there.
        Dim archivo As String = Path.GetTempPath() + Path.GetRandomFileName() + ".pdf"


        ' The file is written only for exactly one matching row with a non-null Doc, so folios
        ' that were never signed do nothing.
        If tbl.Rows.Count = 1 Then
            If Not IsDBNull(tbl.Rows(0)(0)) Then
                Dim pdfbyte As Byte() = CType(tbl.Rows(0)(0), Byte())

                DecodeFile(pdfbyte, archivo)
                Try
                    ' Process.Start with a file path lets the system open the PDF with its
                    ' associated viewer; failures are only written to the console.
                    System.Diagnostics.Process.Start(archivo)

                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End If
        End If

    End Sub
End Class
