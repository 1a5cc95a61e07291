' Checks the values in one column of an Excel sheet against a stored setting or a database
' catalogue, and lists unknown values in DataGridView1 as new data. Each function loads the sheet
' through the ACE OLE DB provider, sorted by the selected columns, then drives the progress bar
' pgb while it walks the rows. Each function skips blank cells and checks only the first row of
' each run of equal values. It returns 1 when it added a grid row or could not read the file, and
' 0 otherwise. catsimplevalida and catmultiplevalida also fill class-level id arrays through
' lfGetColumns as a side effect.
Imports System.Data.OleDb

Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists every distinct UnidadNegocio value that differs from the UnidadNegocio registry
    ''' setting. The tabla argument becomes the first grid cell.
    ''' </summary>
    Private Function CuentaUN(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal colhoja As String, ByVal fname As String, ByVal cons As String) As Integer
        CuentaUN = 0

        Dim con As OleDbConnection
        Dim dset As DataSet
        Dim valid As Integer = 0
        Dim unidadnegocio As String = ""

        Try
            con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            ' The ORDER BY places equal values next to each other. Comparing each row with the
            ' previous value in unidadnegocio then removes duplicates.
            Dim dAdptr As New OleDbDataAdapter("select " & colhoja & " from [" & hoja & "$] order by " & colhoja, con)
            dAdptr.TableMappings.Add("Table", "Test")
            dset = New DataSet
            dAdptr.Fill(dset)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            ' A load failure also returns 1, the same result as finding new data.
            CuentaUN = 1
            Exit Function
        End Try

        Dim c As Integer = 0

        ' The bar runs from 1 to one less than the row count, with a floor of 1. For example, 10
        ' rows give a range of 1 to 9, and an empty sheet gives 1 to 1. PerformStep stops at
        ' Maximum, so extra steps do no harm.
        pgb.Maximum = Math.Max(dset.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()

        pgb.Step = 1
        Dim existe As Integer = 0

        For Each Row As DataRow In dset.Tables(0).Rows()
            ' c counts every row, blank ones included, so it gives the 1-based position in the
            ' sorted sheet.
            c += 1
            ' A blank business unit is skipped and the scan goes on with the next row.
            If Row("UnidadNegocio").ToString.Trim.ToUpper.Length <= 0 Then Continue For
            existe = 0
            ' This line reads the column named UnidadNegocio, while the grid shows Row(0). The
            ' selected columns must include one with that name, and reading it here is not inside
            ' a Try.
            Dim cat As String = Row("UnidadNegocio").ToString.Trim.ToUpper
            ' Trace for sorted values A, A, B: the first A is checked, the second A is skipped,
            ' and B is checked.
            If unidadnegocio <> cat Then
                unidadnegocio = cat
                ' A match with the stored UnidadNegocio setting is not listed, and the scan goes on
                ' with the following values.
                If GetSetting("ControldeActivos", "General", "UnidadNegocio", "").ToUpper.Trim = cat Then
                    existe = 1
                End If
                If existe <> 1 Then
                    Try
                        valid = 1
                        ' A grid row holds the source table, the value, the label "NUEVO DATO"
                        ' with the column name, and the row position.
                        Dim NewRowList() As String = {tabla, Row(0).ToString.Trim.ToUpper, "NUEVO DATO " & colhoja, c.ToString}
                        DataGridView1.Rows.Add(NewRowList)
                    Catch ex As Exception

                    End Try
                End If
            End If
            ' pgb advances only for non-blank rows, so the bar may stop short of Maximum.
            pgb.PerformStep()
            Application.DoEvents()
        Next
Siguiente2:
        CuentaUN = valid

    End Function
    ''' <summary>
    ''' Returns 0 when some non-blank value in the sheet equals the configured unit, and returns 1
    ''' when none does or the file cannot be read. It adds nothing to the grid.
    ''' </summary>
    Private Function validaun(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal colhoja As String, ByVal fname As String, ByVal cons As String) As Integer
        validaun = 0

        Dim con As OleDbConnection
        Dim dset As DataSet
        Dim valid As Integer = 0
        Dim unidadnegocio As String = ""

        Try
            con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dAdptr As New OleDbDataAdapter("select " & colhoja & " from [" & hoja & "$] order by " & colhoja, con)
            dAdptr.TableMappings.Add("Table", "Test")
            dset = New DataSet
            dAdptr.Fill(dset)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            validaun = 1
            Exit Function
        End Try

        Dim c As Integer = 0

        pgb.Maximum = Math.Max(dset.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()

        pgb.Step = 1

        ' The default is 1, so a sheet with only blank cells counts as having no match.
        valid = 1
        For Each Row As DataRow In dset.Tables(0).Rows()
            c += 1
            ' A blank first cell is skipped.
            If Row(0).ToString.Trim.ToUpper.Length <= 0 Then Continue For
            Dim cat As String = Row(0).ToString.Trim.ToUpper
            If unidadnegocio <> cat Then
                ' Stops at the first row matching the configured unit and returns 0. Without a
                ' match the result is 1.
                If GetSetting("ControldeActivos", "General", "UnidadNegocio", "").ToUpper.Trim = cat Then
                    valid = 0
                    Exit For
                End If
                ' The previous value is updated only after the check, so each distinct value is
                ' compared once.
                unidadnegocio = cat
            End If
            pgb.PerformStep()
            Application.DoEvents()
        Next
Siguiente2:
        validaun = valid

    End Function
    Private Function catsimplevalida(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal colhoja As String, ByVal fname As String, ByVal cons As String) As Integer
        catsimplevalida = 0

        Dim con As OleDbConnection
        Dim dset As DataSet
        Dim valid As Integer = 0
        Dim unidadnegocio As String = ""

        Try
            con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dAdptr As New OleDbDataAdapter("select " & colhoja & " from [" & hoja & "$] order by " & colhoja, con)
            dAdptr.TableMappings.Add("Table", "Test")
            dset = New DataSet
            dAdptr.Fill(dset)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            catsimplevalida = 1
            Exit Function
        End Try

        Dim c As Integer = 0

        pgb.Maximum = Math.Max(dset.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()

        pgb.Step = 1
        ' These are substring tests, so more than one can match a single column name, and each
        ' match reloads its array from cons. Each array holds the result of lfGetColumns split on
        ' backslashes.
        If colhoja.Contains("arca") Then idMarcas = lfGetColumns(cons, 2).Split("\")
        If colhoja.Contains("odelo") Then idModelo = lfGetColumns(cons, 2).Split("\")
        If colhoja.Contains("escripcion") Then idDescripcion = lfGetColumns(cons, 2).Split("\")
        If colhoja.Contains("opiedad") Then idTipoPropiedad = lfGetColumns(cons, 2).Split("\")
        If colhoja.Contains("rea") Then idArea = lfGetColumns(cons, 2).Split("\")
        If colhoja.Contains("ctivo") Then idTipoActivo = lfGetColumns(cons, 2).Split("\")
        ' Cost centres ask lfGetColumns for three columns, where the others ask for two.
        If colhoja.Contains("osto") Then idCentroCostos = lfGetColumns(cons, 3).Split("\")
        ' Each catalogue entry is compared by exact string equality with a trimmed, uppercase
        ' cell. An entry differing only in case or spacing counts as unknown.
        Dim catalogo() As String = lfGetColumn(cons).Split("\")
        Dim cuenta As Integer = 0


        For Each Row As DataRow In dset.Tables(0).Rows()
            c += 1
            ' A blank cell is skipped and the scan goes on with the next row.
            If Row(0).ToString.Trim.ToUpper.Length <= 0 Then Continue For
            cuenta = 0

            Dim cat As String = Row(0).ToString.Trim.ToUpper

            If unidadnegocio <> cat Then
                unidadnegocio = cat
                ' This is a linear search, so the work grows with distinct values times catalogue
                ' size.
                For i = 0 To catalogo.Length - 1
                    If catalogo(i) = cat Then
                        cuenta = 1
                        Exit For
                    End If
                Next
                If cuenta <> 1 Then
                    Try
                        valid = 1
                        Dim NewRowList() As String = {tabla, Row(0).ToString.Trim.ToUpper, "NUEVO DATO " & colhoja, c.ToString}
                        DataGridView1.Rows.Add(NewRowList)
                    Catch ex As Exception

                    End Try
                End If
            End If
            pgb.PerformStep()
            Application.DoEvents()
        Next
        catsimplevalida = valid
Siguiente2:
    End Function
    ''' <summary>
    ''' Checks floor, building, location and region combinations against the joined database
    ''' hierarchy. colhoja must select at least these four columns in that order, because Row(0)
    ''' through Row(3) are read below.
    ''' </summary>
    Private Function catmultiplevalida(ByVal hoja As String, ByVal colhoja As String, ByVal fname As String) As Integer
        catmultiplevalida = 0

        Dim con As OleDbConnection
        Dim dset As DataSet
        Dim valid As Integer = 0
        Dim unidadnegocio As String = ""

        Try
            con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dAdptr As New OleDbDataAdapter("select " & colhoja & " from [" & hoja & "$] order by " & colhoja, con)
            dAdptr.TableMappings.Add("Table", "Test")
            dset = New DataSet
            dAdptr.Fill(dset)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            catmultiplevalida = 1
            Exit Function
        End Try

        Dim c As Integer = 0

        pgb.Maximum = Math.Max(dset.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()

        pgb.Step = 1

        Dim sSql As String = ""
        sSql &= "  Select NombrePiso"
        sSql &= " ,NombreEdificio "
        sSql &= " ,NombreUbicacion "
        sSql &= " ,NombreRegion"
        sSql &= " ,idPiso"
        sSql &= " from tblPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        sSql &= " INNER JOIN tblRegion "
        sSql &= " on tblRegion.idRegion = tblUbicacion.idRegion"
        sSql &= " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio "
        ' The class-level idPiso array gets five columns per floor, ending with the id.
        idPiso = lfGetColumns(sSql, 5).Split("\")

        sSql = ""
        sSql &= "  Select NombrePiso"
        sSql &= " ,NombreEdificio "
        sSql &= " ,NombreUbicacion "
        sSql &= " ,NombreRegion"
        sSql &= " from tblPiso"
        sSql &= " INNER JOIN tblEdificio"
        sSql &= " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSql &= " INNER JOIN tblUbicacion"
        sSql &= " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        sSql &= " INNER JOIN tblRegion "
        sSql &= " on tblRegion.idRegion = tblUbicacion.idRegion"
        sSql &= " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio "
        ' Each backslash-separated entry is split on @ below into floor, building, location and
        ' region.
        Dim catalogo() As String = lfGetColumns(sSql, 4).Split("\")
        Dim cuenta As Integer = 0
        Dim piso As String = ""
        Dim edificio As String = ""
        Dim ubicacion As String = ""
        Dim region As String = ""
        Dim temp() As String


        For Each Row As DataRow In dset.Tables(0).Rows()
            c += 1
            If Row(0).ToString.Trim.ToUpper.Length <= 0 Then Continue For

            cuenta = 0
            piso = Row(0).ToString.Trim.ToUpper
            edificio = Row(1).ToString.Trim.ToUpper
            ubicacion = Row(2).ToString.Trim.ToUpper
            region = Row(3).ToString.Trim.ToUpper

            ' One comma-joined key serves both for skipping adjacent repeats and as the value
            ' shown in the grid.
            Dim cat As String = piso & ", " & edificio & ", " & ubicacion & ", " & region

            If unidadnegocio <> cat Then
                unidadnegocio = cat
                For i = 0 To catalogo.Length - 1
                    temp = catalogo(i).Split("@")
                    Try
                        ' VB's And evaluates all four operands. An entry with fewer than four
                        ' parts, such as an empty trailing one, throws, is caught, and is passed
                        ' over.
                        If temp(0) = piso And temp(1) = edificio And temp(2) = ubicacion And temp(3) = region Then
                            cuenta = 1
                            Exit For
                        End If
                    Catch ex As Exception

                    End Try
                Next
                If cuenta <> 1 Then
                    Try
                        valid = 1
                        ' The fourth grid column holds c, the 1-based position in sorted order.
                        Dim renglon() As String = {"Piso", cat, "NUEVO DATO " & colhoja, c.ToString}
                        DataGridView1.Rows.Add(renglon)
                    Catch ex As Exception

                    End Try
                End If
            End If
            pgb.PerformStep()
            Application.DoEvents()
        Next
        ' The result is 1 only if at least one combination was added to the grid.
        catmultiplevalida = valid
Siguiente2:
    End Function


End Class
