' Shows rows of tblES in two ways. A list of open folios in txtFolios feeds a detail query that
' fills Grid with the tblBien rows under one folio. Two searches, one by folio number and one by
' registration date, fill DataGridView1 with each folio's dates and iscompleto flag and colour
' every row by a four-way rule. Clicking a colour label or its rectangle calls colores, which
' reapplies that rule to the rows already loaded, keeping rows of that colour and hiding the rest,
' so a search must run before any filter does anything.
Imports System.Data.SqlClient
Imports OpenNETCF.Desktop.Communication
Imports System.Data
Imports System.Drawing
Public Class frmFoliosProv

    ''' <summary>
    ''' Lists in txtFolios each folio with fepermisoprov on or after 2010-01-01 and iscompleto = 0,
    ''' once each because of distinct. The inner join leaves out tblES rows that have no matching
    ''' tblTipoSalida.
    ''' </summary>
    Private Sub cargacombo()
        Dim Criterio As String
        Criterio = "  select distinct Folio from tblES "
        Criterio = Criterio + " INNER JOIN tblTipoSalida on tblES.idTipoSalida = tblTipoSalida.idTipoSalida "
        Criterio = Criterio + " where fepermisoprov >= '2010-01-01' and iscompleto = 0"
        lfCargarCatalogoCon(txtFolios, Criterio, "Folio")
    End Sub
    Private Sub frmFoliosProv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list is filled before the form is maximised, so it is ready when the user first sees
        ' the form.
        cargacombo()
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Builds one select that joins tblBien through its catalogue tables to tblES and
    ''' tblFuncionarios, limits it to folio fol, and shows the result in Grid through lfCargarGrid.
    ''' Every join is inner, so an item that lacks any one catalogue row is missing from the result.
    ''' </summary>
    Private Sub cargagrid(ByVal fol As String)
        Dim Criterio As String
        Criterio = ""
        Criterio = Criterio + " SELECT "
        Criterio = Criterio + " [bieIdBien]"
        Criterio = Criterio + " ,[bieC_Serie] AS Serie"
        Criterio = Criterio + " ,[bieF_Tag] as TAG"
        Criterio = Criterio + " ,[NombreDescripcion]"
        Criterio = Criterio + " ,[NombreModelo]"
        Criterio = Criterio + " ,[NombreMarca]"
        ' tblUnidadNegocio is joined twice, as UNS for tblES.IDuns and as UNE for tblES.IDunE, so
        ' each row carries two unit names. Both come back as NombreUN, and the data adapter
        ' renames the second one to NombreUN1 in the filled table.
        Criterio = Criterio + " ,UNS.NombreUN"
        Criterio = Criterio + " ,UNE.NombreUN"
        Criterio = Criterio + " ,[idResponsable]"
        Criterio += " ,TipoSalida"
        Criterio += " ,[funNo_Empleado]"
        Criterio += " ,[funNombre_Usuario]"
        Criterio += " ,[funPuesto]"
        Criterio += " ,[funExtension]"
        Criterio += " ,[feReg]"
        Criterio += " ,[fePendiente]"
        Criterio += " ,[feTransito]"
        Criterio += " ,[feCompleto]"
        Criterio += " ,[fePermisoProv]"
        Criterio += " FROM [tblBien]"
        Criterio += " INNER JOIN tblTipoActivo"
        Criterio += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        Criterio += " INNER JOIN tblClaseActivo"
        Criterio += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        Criterio += " INNER JOIN tblArea"
        Criterio += " on tblBien.bieF_Area = tblArea.idArea"
        Criterio += " INNER JOIN tblPiso"
        Criterio += " on tblBien.bieF_Piso = tblPiso.idPiso"
        Criterio += " INNER JOIN tblEdificio"
        Criterio += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        Criterio += " INNER JOIN tblUbicacion"
        Criterio += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        Criterio += " INNER JOIN tblRegion"
        Criterio += " on tblUbicacion.idRegion = tblRegion.idRegion"
        Criterio += " INNER JOIN tblCentroCostos"
        Criterio += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        Criterio += " INNER JOIN tblUnidadNegocio"
        Criterio += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        Criterio += " INNER JOIN tblEmpresa"
        Criterio += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        Criterio += " INNER JOIN tblEstacion"
        Criterio += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        Criterio += " INNER JOIN tblDescripcion"
        Criterio += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        Criterio += " INNER JOIN tblModelo"
        Criterio += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        Criterio += " INNER JOIN tblMarca"
        Criterio += " on tblMarca.idMarca = tblBien.bieF_Marca"
        Criterio += " INNER JOIN tblTipoPropiedad"
        Criterio += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        Criterio += " INNER JOIN tblES"
        Criterio += " on tblBien.bieIDBien = tblES.idBien"
        Criterio += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        Criterio += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        Criterio += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        Criterio += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        ' Val reads only the leading number of the text, so " 57 " and "57abc" both become 57.
        ' Empty or non-numeric text gives 0 and so matches folio 0.
        Criterio = Criterio & " where Folio = " & Val(fol) & " "
        lfCargarGrid(Criterio)

    End Sub
    ''' <summary>
    ''' Runs consulta and binds the result to DataGridView1, the grid that the folio searches and
    ''' colores work on. A failure in Fill is shown in a message box and leaves the grid as it was.
    ''' </summary>
    Public Sub lfCargarGrid2(consulta As String)

        Dim strSQL As String
        Dim conexion As SqlConnection
        Dim consultaDatos As SqlDataAdapter

        strSQL = consulta

        conexion = pfAbrirConexionEx()
        consultaDatos = New SqlDataAdapter(strSQL, conexion)
        Dim dataSet = New DataSet()

        Try

            ' The table is named BienCon so the binding below can pick it out of the data set by
            ' that name.
            consultaDatos.Fill(dataSet, "BienCon")

            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DataGridView1.Columns.Clear()
            DataGridView1.DataSource = dataSet.Tables("BienCon")
            DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        Finally

            ' Only the adapter is released here; the data set stays alive as the grid's data
            ' source.
            consultaDatos.Dispose()

        End Try

    End Sub
    ''' <summary>
    ''' Takes the same steps as lfCargarGrid2, but the result goes to Grid, the detail grid that
    ''' cargagrid fills.
    ''' </summary>
    Public Sub lfCargarGrid(consulta As String)

        Dim strSQL As String
        Dim conexion As SqlConnection
        Dim consultaDatos As SqlDataAdapter

        strSQL = consulta

        conexion = pfAbrirConexionEx()
        consultaDatos = New SqlDataAdapter(strSQL, conexion)
        Dim dataSet = New DataSet()

        Try

            consultaDatos.Fill(dataSet, "BienCon")

            Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Grid.Columns.Clear()
            Grid.DataSource = dataSet.Tables("BienCon")
            Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        Finally

            consultaDatos.Dispose()

        End Try

    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Uses whatever folio text is in txtFolios, whether picked from the list or typed.
        cargagrid(txtFolios.Text)

    End Sub

    ''' <summary>
    ''' Searches one folio typed in TextBox1 and colours its rows. The columns read below at indexes
    ''' 1, 2 and 3 are fecompleto, fepermisoprov and iscompleto, following the order of the select.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim criterio As String
        criterio = "  select Folio, fecompleto, fepermisoprov, iscompleto from tblES "
        criterio += " INNER JOIN tblTipoSalida on tblES.idTipoSalida = tblTipoSalida.idTipoSalida "
        criterio = criterio & " where Folio = " & Val(TextBox1.Text.Trim)

        lfCargarGrid2(criterio)

        Dim i As Integer = 0
        ' If iscompleto's text contains FA, as a Boolean False does once uppercased to FALSE, the
        ' row is blue while fepermisoprov is now or later and red once it has passed. Otherwise
        ' the row is yellow when fepermisoprov is on or before fecompleto and green when it is
        ' later. For example, an iscompleto of True with fepermisoprov two days before fecompleto
        ' gives yellow.
        For i = 0 To DataGridView1.Rows.Count - 1
            ' A row whose cells cannot be read or compared throws inside the Try and keeps its
            ' default colour, and the loop moves on to the next row.
            Try

                If DataGridView1(3, i).Value.ToString.Trim.ToUpper.Contains("FA") Then
                    If Now <= DataGridView1(2, i).Value Then
                        DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Blue
                    Else
                        DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Red
                    End If

                ElseIf DataGridView1(2, i).Value <= DataGridView1(1, i).Value Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Yellow

                Else
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Green
                End If

            Catch ex As Exception

            End Try
        Next

    End Sub
    ''' <summary>
    ''' Filters DataGridView1 by colour name. Rows that fall under colo by the search rule are
    ''' coloured and shown, and all others are hidden. colo is matched as a substring, so AMARILLO
    ''' passes the AMA test and VERDE passes the VER test.
    ''' </summary>
    Private Sub colores(ByVal colo As String)

        Dim i As Integer = 0
        ' Every row is made visible first, so a new pick starts from the full result and is not
        ' limited by the previous filter.
        For i = 0 To DataGridView1.Rows.Count - 1
            Try
                DataGridView1.Rows(i).Visible = True

            Catch ex As Exception

            End Try
        Next

        ' Each row goes through the same branches as in Button1_Click. The branch it lands in
        ' decides its colour, and the row is hidden unless colo names that colour.
        For i = 0 To DataGridView1.Rows.Count - 1
            Try

                ' A failure on one row, in reading, comparing or hiding it, is caught for that row
                ' alone, and the remaining rows are still filtered.
                If DataGridView1(3, i).Value.ToString.Trim.ToUpper.Contains("FA") Then
                    If Now <= DataGridView1(2, i).Value Then
                        If colo.Contains("AZUL") Then
                            DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Blue
                        Else
                            DataGridView1.Rows(i).Visible = False
                        End If
                    Else
                        If colo.Contains("ROJO") Then
                            DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Red
                        Else
                            DataGridView1.Rows(i).Visible = False
                        End If
                    End If

                ElseIf DataGridView1(2, i).Value <= DataGridView1(1, i).Value Then
                    If colo.Contains("AMA") Then
                        DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Yellow
                    Else
                        DataGridView1.Rows(i).Visible = False
                    End If
                Else
                    If colo.Contains("VER") Then
                        DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Green
                    Else
                        DataGridView1.Rows(i).Visible = False
                    End If
                End If

            Catch ex As Exception

            End Try
        Next


    End Sub
    ''' <summary>
    ''' Lists every folio with fepermisoprov on or after 2010-01-01 and fereg on or after the
    ''' picker's value. It then colours the rows by the same rule as Button1_Click; the column
    ''' indexes line up because both selects list the same fields in the same order.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim criterio As String
        criterio = "  select Folio, fecompleto, fepermisoprov, iscompleto from tblES "
        criterio += " INNER JOIN tblTipoSalida on tblES.idTipoSalida = tblTipoSalida.idTipoSalida "
        ' The picker's date and time go as pfFechaSQL writes them, whatever the culture.
        criterio = criterio & " where fepermisoprov >= '2010-01-01' and fereg >= " & pfFechaSQL(DateTimePicker1.Value)


        lfCargarGrid2(criterio)

        Dim i As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            Try

                If DataGridView1(3, i).Value.ToString.Trim.ToUpper.Contains("FA") Then
                    If Now <= DataGridView1(2, i).Value Then
                        DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Blue
                    Else
                        DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Red
                    End If

                ElseIf DataGridView1(2, i).Value <= DataGridView1(1, i).Value Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Yellow

                Else
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Drawing.Color.Green
                End If

            Catch ex As Exception

            End Try
        Next


    End Sub

    ''' <summary>
    ''' Each colour has a label and a rectangle that call colores with the same name, so clicking
    ''' either one gives the same filter.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        colores("ROJO")

    End Sub

    Private Sub RectangleShape1_Click(sender As Object, e As EventArgs) Handles RectangleShape1.Click
        colores("ROJO")

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        colores("AZUL")

    End Sub

    Private Sub RectangleShape2_Click(sender As Object, e As EventArgs) Handles RectangleShape2.Click
        colores("AZUL")

    End Sub

    Private Sub RectangleShape3_Click(sender As Object, e As EventArgs) Handles RectangleShape3.Click
        colores("VERDE")

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        colores("VERDE")

    End Sub

    Private Sub RectangleShape4_Click(sender As Object, e As EventArgs) Handles RectangleShape4.Click

        colores("AMARILLO")

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        colores("AMARILLO")

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        'salir de la pantalla
        Try
            ' Closes the form; any exception raised while closing is swallowed.
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
End Class
