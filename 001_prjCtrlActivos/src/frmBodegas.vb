' Lets the user pick a warehouse business unit, see the assets assigned to it in a grid, and look
' up staff of that unit. Loading the form fills the warehouse list. Choosing a warehouse reloads
' the user list, and choosing a user fills that person's detail fields. The search button builds
' the asset query and binds its result through Consultar. The forward and back buttons then move a
' shared match counter, conteobuscar, through case-insensitive text matches in the grid.
Imports System.Data.SqlClient

Public Class frmBodegas

    Private Sub frmBodegas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Only units flagged isBodega = 1 are offered, using idUnidadNegocio as the value and
        ' NombreUN as the shown text.
        lfCargarCatalogoID2(txtbodegas, "idUnidadNegocio", "NombreUN", "select idUnidadNegocio, NombreUN from tblUnidadNegocio where isBodega = 1")
    End Sub
    ''' <summary>
    ''' Lists the distinct staff whose user record belongs to the selected unit. Any exception, such
    ''' as a missing selected value, is swallowed and leaves the user list as it was.
    ''' </summary>
    Private Sub txtbodegas_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtbodegas.SelectedValueChanged
        Try
            Dim showTextQry As String = ""
            showTextQry = showTextQry & " SELECT "
            showTextQry = showTextQry & " distinct(funId) AS funId"
            showTextQry = showTextQry & " ,LTrim(RTrim(funNombre_Usuario)) as funNombre_Usuario"
            showTextQry = showTextQry & " FROM tblUsuarios"
            showTextQry = showTextQry & " inner join tblfuncionarios on funid = usuIdFunc "
            ' Val turns the selected value into a number, and the invariant culture keeps its text
            ' free of locale-specific separators; a non-numeric value becomes 0.
            showTextQry = showTextQry & " inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio where tblUsuarios.idUnidadNegocio = " & Val(txtbodegas.SelectedValue.ToString.Trim).ToString(Globalization.CultureInfo.InvariantCulture)
            ' A selected value whose text contains a period is not a plain integer id, so the user
            ' list is not reloaded for it.
            If txtbodegas.SelectedValue.ToString.Trim.Contains(".") Then
                Exit Sub
            End If
            lfCargarCatalogoID2(txtusuarios, "funId", "funNombre_Usuario", showTextQry)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs any SELECT text against the connection string from AccesoBD.Cadena and binds the first
    ''' result table to Grid. On failure the error text is shown in a message box and the grid keeps
    ''' its previous data. The adapter is disposed on both paths.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)

        Dim bd As AccesoBD
        bd = New AccesoBD
        Dim cn As String = ""
        Dim sql As String = ""
        sql = consulta
        cn = bd.Cadena

        Dim da As New SqlDataAdapter(sql, cn)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the asset report for the selected warehouse, joining each catalog table to turn its
    ''' id into a readable name.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Dim consulta2 As String = ""

        consulta2 = consulta2 & " SELECT "
        consulta2 = consulta2 & " [bieIdBien]"
        consulta2 = consulta2 & " ,[bieF_Tag] as TAG"
        consulta2 = consulta2 & " ,[bieF_Placa_Anterior] as TagAnterior"
        consulta2 = consulta2 & " ,[NombreDescripcion] as Descripcion"
        consulta2 = consulta2 & " ,[NombreMarca] as Marca"
        consulta2 = consulta2 & " ,[NombreModelo] as Modelo"
        consulta2 = consulta2 & " ,[bieC_Serie] AS Serie"
        consulta2 = consulta2 & " , bieF_OrdenCompra as OrdenCompra"
        consulta2 = consulta2 & " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        consulta2 = consulta2 & " ,NombreEmpresa as Empresa"
        consulta2 = consulta2 & " ,NombreUN as UnidadNegocio"
        consulta2 = consulta2 & " ,[NombreEdificio] as Edificio"
        consulta2 = consulta2 & " ,[NombrePiso] as Piso"
        consulta2 = consulta2 & " ,[NombreArea] as Area"
        consulta2 = consulta2 & " ,NombreCC as CentroCostos"
        consulta2 = consulta2 & " ,[NombreCA] AS ClaseActivo"
        consulta2 = consulta2 & " ,[NombreTP] as TipoPropiedad"
        consulta2 = consulta2 & " ,[NombreTA] AS TipoActivo"
        consulta2 = consulta2 & " ,[NombreUbicacion] as Ubicacion"
        consulta2 = consulta2 & " ,[NombreRegion] as Region"
        consulta2 = consulta2 & " ,[NombreEstacion] as Estacion"
        consulta2 = consulta2 & " ,[bieF_Fecha_Inventario]as FechaInventario"
        consulta2 = consulta2 & " ,bieC_Fecha_Adquisicion as Fecha_de_Alta"
        consulta2 = consulta2 & " ,[funNombre_Usuario]"
        consulta2 = consulta2 & " FROM [tblBien]"
        ' The LEFT JOIN keeps assets with no matching employee, with a null user name. Every INNER
        ' JOIN below drops any asset that lacks a match in that catalog.
        consulta2 = consulta2 & " LEFT JOIN tblFuncionarios"
        consulta2 = consulta2 & " on tblBien.bieF_No_Empleado = tblFuncionarios.[funNo_Empleado]"
        consulta2 = consulta2 & " INNER JOIN tblTipoActivo"
        consulta2 = consulta2 & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consulta2 = consulta2 & " INNER JOIN tblClaseActivo"
        consulta2 = consulta2 & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consulta2 = consulta2 & " INNER JOIN tblArea"
        consulta2 = consulta2 & " on tblBien.bieF_Area = tblArea.idArea"
        consulta2 = consulta2 & " INNER JOIN tblPiso"
        consulta2 = consulta2 & " on tblBien.bieF_Piso = tblPiso.idPiso"
        consulta2 = consulta2 & " INNER JOIN tblEdificio"
        consulta2 = consulta2 & " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consulta2 = consulta2 & " INNER JOIN tblUbicacion"
        consulta2 = consulta2 & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consulta2 = consulta2 & " INNER JOIN tblRegion"
        consulta2 = consulta2 & " on tblUbicacion.idRegion = tblRegion.idRegion"
        consulta2 = consulta2 & " INNER JOIN tblCentroCostos"
        consulta2 = consulta2 & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consulta2 = consulta2 & " INNER JOIN tblUnidadNegocio"
        consulta2 = consulta2 & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consulta2 = consulta2 & " INNER JOIN tblEmpresa"
        consulta2 = consulta2 & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consulta2 = consulta2 & " INNER JOIN tblEstacion"
        consulta2 = consulta2 & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consulta2 = consulta2 & " INNER JOIN tblDescripcion"
        consulta2 = consulta2 & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consulta2 = consulta2 & " INNER JOIN tblModelo"
        consulta2 = consulta2 & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consulta2 = consulta2 & " INNER JOIN tblMarca"
        consulta2 = consulta2 & " on tblMarca.idMarca = tblBien.bieF_Marca"
        consulta2 = consulta2 & " INNER JOIN tblTipoPropiedad"
        consulta2 = consulta2 & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        Dim dato As String = Convert.ToString(txtbodegas.SelectedValue)

        ' Nothing is queried unless the selected unit id is positive, for example while no
        ' warehouse is chosen.
        If Val(dato) > 0 Then

            consulta2 = consulta2 & " where tblUnidadNegocio.idUnidadNegocio = " & Val(dato).ToString(Globalization.CultureInfo.InvariantCulture)
            Consultar(consulta2)
            ' The total is RowCount minus one, so a grid with RowCount 11 reports "Total: 10".
            lblTotal.Text = "Total: " & Grid.RowCount - 1
        End If
    End Sub

    ''' <summary>
    ''' Fills the detail boxes of the chosen staff member from tblFuncionarios. An id that parses to
    ''' 0 loads nothing.
    ''' </summary>
    Private Sub txtusuarios_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtusuarios.SelectedValueChanged

        Dim dato As String = txtusuarios.SelectedValue.ToString
        Dim campos As String

        If Val(dato) <> 0 Then
            campos = "select [funNo_Empleado],[funPuesto],[funExtension],[funEstacion] from tblFuncionarios where funId = " & Val(dato).ToString(Globalization.CultureInfo.InvariantCulture)
            Try
                ' lfGetColumns returns the row's columns joined by '@'. Parts 0 to 3 map to
                ' employee number, position, extension and station, in the SELECT order. A short
                ' result throws when indexed, and the boxes already written keep their new text.
                Dim funcionario() As String = lfGetColumns(campos, 5).Split("@"c)
                txtClave.Text = funcionario(0)
                txtNoExtension.Text = funcionario(2)
                TextBox1.Text = funcionario(1) 'puesto

                txtNoEstacion.Text = funcionario(3)
            Catch ex As Exception

            End Try

        End If
    End Sub


    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' One-based number of the match the search buttons last selected. It is shared by both buttons
    ''' and reset to 0 whenever the search text changes.
    ''' </summary>
    Dim conteobuscar As Integer = 0
    ''' <summary>
    ''' Moves to the next match by counting matches again from the start until the count reaches
    ''' conteobuscar.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'Buscar avance
        conteobuscar = conteobuscar + 1
        If txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim rows As Integer = Grid.Rows.Count - 1
                Dim col As Integer = Grid.ColumnCount - 1

                Dim fila As Integer = 0
                Dim columna As Integer = 0
                Dim conteo As Integer = 0


                Dim valorentexto As String = txtBusquedagrid.Text.ToUpper.Trim

                ' The scan goes column by column, with all rows of column 0 first, so match order
                ' runs down the columns, not across the rows. The last grid row is never scanned.
                For columna = 0 To col
                    For fila = 0 To rows - 1
                        Try
                            ' A cell with no value throws on ToString. The inner Catch skips that
                            ' cell without counting it.
                            If (Grid.Rows(fila).Cells(columna).Value.ToString.ToUpper.Contains(valorentexto)) Then
                                conteo += 1
                                If conteo = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(fila).Cells(columna)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next

                Next
                ' When the scan ends short of the target, the counter steps back. With 3 matches,
                ' pressing at 3 tries 4, finds nothing and returns to 3, so a later Back goes to
                ' match 2.
                conteobuscar -= 1
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try

        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If
    End Sub

    Private Sub txtBusquedagrid_TextChanged(sender As Object, e As EventArgs) Handles txtBusquedagrid.TextChanged
        conteobuscar = 0
    End Sub

    ''' <summary>
    ''' Moves to the previous match by lowering conteobuscar and rescanning from the start.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'Buscar avance atrás
        conteobuscar -= 1

        ' Pressing Back while no match is selected takes the counter to -1. It is reset to 0 with
        ' the end-of-search message.
        If conteobuscar < 0 Then
            MessageBox.Show("Ha terminado la búsqueda")
            conteobuscar = 0
            Exit Sub
        End If
        If txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim rows As Integer = Grid.Rows.Count - 1
                Dim col As Integer = Grid.ColumnCount - 1

                Dim fila As Integer = 0
                Dim columna As Integer = 0
                Dim conteo As Integer = 0


                Dim valorentexto As String = txtBusquedagrid.Text.ToUpper.Trim

                For columna = 0 To col
                    For fila = 0 To rows - 1
                        Try
                            If (Grid.Rows(fila).Cells(columna).Value.ToString.ToUpper.Contains(valorentexto)) Then
                                conteo += 1
                                ' When the counter has dropped to 0, no match can equal it because
                                ' conteo starts at 1. The whole grid is scanned, and the code
                                ' below resets the counter and reports the end, for example when
                                ' Back is pressed on match 1.
                                If conteo = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(fila).Cells(columna)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next

                Next
                conteobuscar = 0
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try

        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
