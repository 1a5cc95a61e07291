Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Common
Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports sheet ALTA into tblBien. For each row, catalog names are swapped for ids using the
    ''' form-level arrays that catsimplevalida and catmultiplevalida fill, so those must run first.
    ''' The tag is then removed from tblbienBaja and inserted or updated in one batch. Returns the
    ''' count of results containing '-', or 1 when the file cannot be read, which looks the same as
    ''' one failed row.
    ''' </summary>
    Public Function actualiza(ByVal fname As String) As Integer

        Dim erroresI As Integer = 0 ' Número de errores en actualizaciones de tabla bienes
        Dim OkI As Integer = 0 ' Número de actualizaciones en bienes
        Dim OkU As Integer = 0 ' Número de inserciones en bienes
        Dim CuentaCambios As Integer = 0

        Dim Fila As Integer
        Dim FullFname As String
        Dim s As String
        Dim FullInfo As OleDbConnection
        Dim DSFullInfo As DataSet

        Try

            ' Progress is set to 22 before reading; pgb below tracks the rows.
            Me.pgbProgreso.Value = 22 'Paso 3

            Me.lblProgreso.Text = "Actualizando información..."
            System.Windows.Forms.Application.DoEvents()


            ' The workbook is read through the ACE OLEDB provider; any error shows the message
            ' twice, first raw and then with context, and returns 1.
            FullFname = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;"
            FullInfo = New OleDbConnection(FullFname)

            Dim AdapterFullInfo As New OleDbDataAdapter("select * from [ALTA$] ", FullInfo)
            AdapterFullInfo.TableMappings.Add("Table", "Test")

            DSFullInfo = New DataSet
            AdapterFullInfo.Fill(DSFullInfo)

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString)

            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString)
            Return 1

        End Try

        Fila = 0

        ' pgb runs from 1 to rows - 1, with a maximum of at least 1, stepping once per row; with 1
        ' row the range is 1 to 1.
        pgb.Maximum = Math.Max(DSFullInfo.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        System.Windows.Forms.Application.DoEvents()

        pgb.Step = 1

        ' Actualiza los cambios.
        For Each dr As DataRow In DSFullInfo.Tables(0).Rows
            Fila += 1

            ' BIEN INVENTARIADO
            Dim s_Tag As String = dr("Tag").ToString.Trim.ToUpper

            ' Obtiene la marca
            Dim s_Marca As String = dr("Marca").ToString.Trim.ToUpper
            Dim idElem As Integer = 0

            ' Each catalog entry has the form name@id. The first exact match on the uppercased
            ' name replaces the name with the id, e.g. 'NOMBRE@12' turns NOMBRE into 12. With no
            ' match, the name itself is stored.
            For idElem = 0 To idMarcas.Length - 1
                Dim dato() As String = idMarcas(idElem).Split("@")

                If dato(0) = s_Marca Then
                    s_Marca = dato(1)
                    Exit For
                End If
            Next

            ' Obtiene el modelo
            Dim s_Modelo As String = dr("Modelo").ToString.Trim.ToUpper

            For idElem = 0 To idModelo.Length - 1
                Dim dato() As String = idModelo(idElem).Split("@")

                If dato(0) = s_Modelo Then
                    s_Modelo = dato(1)
                    Exit For
                End If
            Next

            ' Obtiene la descripcion
            Dim s_Descripcion As String = dr("Descripcion").ToString.Trim.ToUpper

            For idElem = 0 To idDescripcion.Length - 1
                Dim dato() As String = idDescripcion(idElem).Split("@")

                If dato(0) = s_Descripcion Then
                    s_Descripcion = dato(1)
                    Exit For
                End If
            Next

            Dim s_Piso As String = dr("Piso").ToString.Trim.ToUpper
            Dim s_Edificio As String = dr("Edificio").ToString.Trim.ToUpper

            ' A floor is matched by floor name and building together, and its id is taken from the
            ' fifth field, following the five-column idPiso list built in catmultiplevalida
            ' (floor, building, location, region, idPiso).
            For idElem = 0 To idPiso.Length - 1
                Dim dato() As String = idPiso(idElem).Split("@")

                If dato(0) = s_Piso And dato(1) = s_Edificio Then
                    s_Piso = dato(4)
                    Exit For
                End If
            Next

            ' Area
            Dim s_Area As String = dr("Area").ToString.Trim.ToUpper

            For idElem = 0 To idArea.Length - 1
                Dim dato() As String = idArea(idElem).Split("@")

                If dato(0) = s_Area Then
                    s_Area = dato(1)
                    Exit For
                End If
            Next

            ' Tipo de activo

            Dim s_ClaseActivo As String = lfGetDato("Select idTipoActivo, NombreTA from tblTipoActivo " + _
                                                                      "INNER JOIN tblClaseActivo on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo" + _
                                                                      " where NombreCA = '" + dr("ClaseActivo").ToString.Trim.ToUpper.Replace("'", "''") + "' and NombreTA = '" + "'", _
                                                                      "idTipoACtivo")

            ' Tipo de propiedad
            Dim s_TipoPropiedad As String = dr("TipoPropiedad").ToString.Trim.ToUpper

            For idElem = 0 To idTipoPropiedad.Length - 1
                Dim dato() As String = idTipoPropiedad(idElem).Split("@")

                If dato(0) = s_TipoPropiedad Then
                    s_TipoPropiedad = dato(1)
                    Exit For
                End If
            Next

            ' Centro de costos.
            Dim s_CentroCostos As String = dr("CentroCostos").ToString.Trim.ToUpper
            Dim s_UnidadNegocio As String = dr("UnidadNegocio").ToString.Trim.ToUpper

            ' A cost center is matched by name and business unit together, the unit being the
            ' third field of the three-column list loaded for costs in catsimplevalida.
            For idElem = 0 To idCentroCostos.Length - 1
                Dim dato() As String = idCentroCostos(idElem).Split("@")

                If dato(0) = s_CentroCostos And s_UnidadNegocio = dato(2) Then
                    s_CentroCostos = dato(1)
                    Exit For
                End If
            Next

            ' TAG ANTERIOR
            Dim s_TagA As String = dr("TagAnterior").ToString.Trim.ToUpper

            ' SERIE
            Dim s_Serie As String = dr("Serie").ToString.Trim.ToUpper

            ' ORDEN COMPRA
            Dim s_OrdenC As String = dr("OrdenCompra").ToString.Trim.ToUpper

            ' OBSERVACIONES
            Dim s_Observ As String = dr("Observacion").ToString.Trim.ToUpper

            ' SAP
            Dim i_SAP As String = dr("SAP").ToString.Trim.ToUpper
            Dim i_Consec_SAP As String = dr("SOCSAP").ToString.Trim.ToUpper

            ' MOI
            Dim i_MOI As String = dr("MOI").ToString.Trim.ToUpper

            ' FECHA DE ADQUISICION

            Dim i_FechaAd As String = dr("ADQUISICION").ToString.Trim.ToUpper

            ' Any tblbienBaja row for this tag is deleted before the upsert, so a tag present in
            ' the file does not stay listed as retired.
            pfExecQuery("delete from tblbienBaja where bieF_Tag = '" + s_Tag.ToUpper.Trim.Replace("'", "''") + "'", Nothing)

            Dim s_No_Estacion As String = "1"

            Dim sSQL As String = ""

            ' Verifica si el bien ya se encuentra
            sSQL = ""
            ' One batch either inserts or updates by tag. Only the insert sets
            ' bieF_Fecha_Inventario to now, and the station is always 1. Text values have their
            ' quotes doubled, the purchase order goes through Val ('12A' becomes 12, blank becomes
            ' 0), and MOI goes through NumeroSQL.
            sSQL = sSQL + "IF (NOT EXISTS(SELECT * FROM tblBien WHERE bieF_Tag = '" + s_Tag.ToUpper.Trim.Replace("'", "''") + "' ) )"

            ' inserta el registro que no exista
            sSQL = sSQL + "  BEGIN "
            sSQL = sSQL + " INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca, bieF_OrdenCompra, bieC_Fecha_Adquisicion, bieC_No_Activo_SOLOMON, SOC_SAP, bieC_MOI)"
            sSQL = sSQL + " VALUES ('" + s_TipoPropiedad.Replace("'", "''") + "','" + s_ClaseActivo.Replace("'", "''") + "','" + s_CentroCostos.Replace("'", "''") + "','" + s_No_Estacion + "','" + s_Descripcion.Replace("'", "''") + "','" + s_Modelo.Replace("'", "''") + "','" + s_Area.Replace("'", "''") + "','" + s_Serie.Replace("'", "''") + "','" + s_TagA.Replace("'", "''") + "','" + s_Observ.Replace("'", "''") + "','" + s_Tag.Replace("'", "''") + "'," + pfFechaSQL(Now) + ",'" + s_Piso.Replace("'", "''") + "', '" + s_Marca.Replace("'", "''") + "', " + CStr(Val(s_OrdenC)) + ", " + pfFechaSQL(i_FechaAd) + ",'" + i_SAP.Replace("'", "''") + "','" + i_Consec_SAP.Replace("'", "''") + "'," + NumeroSQL(i_MOI) + ")"
            sSQL = sSQL + " END"
            sSQL = sSQL + " ELSE"

            ' Actualiza el registro que si exista.
            sSQL = sSQL + " BEGIN"

            sSQL = sSQL + " UPDATE tblBien "
            sSQL = sSQL + " SET bieF_Tipo_Propiedad = '" + s_TipoPropiedad.Replace("'", "''") + "', bieF_Centro_Costos = '" + s_CentroCostos.Replace("'", "''") + "', bieF_Tipo_Activo = '" + s_ClaseActivo.Replace("'", "''") + "',bieF_No_Estacion ='" + s_No_Estacion + "',bieF_Descripcion = '" + s_Descripcion.Replace("'", "''") + "',bieF_Modelo = '" + s_Modelo.Replace("'", "''") + "',bieF_Marca = '" + s_Marca.Replace("'", "''") + "',bieF_Area ='" + s_Area.Replace("'", "''") + "',bieC_Serie ='" + s_Serie.Replace("'", "''") + "',bieF_Placa_Anterior ='" + s_TagA.Replace("'", "''") + "',bieF_Observ ='" + s_Observ.Replace("'", "''") + "', bieF_Piso = '" + s_Piso.Replace("'", "''") + "', bieF_OrdenCompra = " + CStr(Val(s_OrdenC)) + ", bieC_No_Activo_SOLOMON = '" + i_SAP.Replace("'", "''") + "',SOC_SAP ='" + i_Consec_SAP.Replace("'", "''") + "', bieC_MOI =" + NumeroSQL(i_MOI) + ", bieC_Fecha_Adquisicion =" + pfFechaSQL(i_FechaAd) + " where bieF_TAG ='" + s_Tag.Replace("'", "''") + "'"

            sSQL = sSQL + " END"

            ' A blank first column ends the whole import at that row, after the statement was
            ' built but before it runs. Exit Function returns 0 rather than erroresI, and the
            ' final message is not shown.
            If dr(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit Function
            End If

            s = pfExecQuery(sSQL, Nothing)

            ' Results are classified by substring: one containing '-' counts as an error; one
            ' containing '0' counts in OkI and is logged in DataGridView1 with its sheet row
            ' number; any other result counts in OkU.
            If s.Contains("-") Then
                erroresI += 1
            Else
                If s.Contains("0") Then

                    OkI += 1

                    ' Este es un falso positivo. 
                    ' Si tiene <0> quiere decir que no aplico
                    ' Registro el error en la grilla
                    Try
                        Dim NewRowList() = New String() {"CLASE ACTIVO", dr(0).ToString.Trim.ToUpper, "ERROR", Fila.ToString}
                        Me.DataGridView1.Rows.Add(NewRowList)
                    Catch ex As Exception
                    End Try
                Else
                    OkU += 1
                End If
            End If

            Me.pgb.PerformStep()
            System.Windows.Forms.Application.DoEvents()

        Next

        ' The message reports Fila, the number of rows read, whatever their result.
        MessageBox.Show("Bienes actualizados: " + Fila.ToString)

        Return erroresI
    End Function

    ''' <summary>
    ''' Turns text into a SQL numeric literal. It first parses with the current culture, accepting
    ''' thousands separators and exponents, and falls back to Val, which reads leading digits with
    ''' '.' as the point. Formatting with 'R' and the invariant culture always writes '.' as the
    ''' point. Under a culture with comma decimals, '1.234,5' gives 1234.5, and 'abc' gives 0.
    ''' </summary>
    Private Shared Function NumeroSQL(ByVal valor As String) As String
        Dim numero As Double
        If Not Double.TryParse(valor, Globalization.NumberStyles.Float Or Globalization.NumberStyles.AllowThousands, Globalization.CultureInfo.CurrentCulture, numero) Then
            numero = Val(valor)
        End If
        Return numero.ToString("R", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Reads one column of a sheet, sorted by that column, and compares each distinct value with
    ''' the UnidadNegocio setting. Every value before the first match is logged in DataGridView1 as
    ''' new data, with nElem as its position in the sorted list. Returns 1 if anything was logged or
    ''' the file could not be read, otherwise 0; a blank value ends the function with 0.
    ''' </summary>
    Private Function CuentaUN(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal colhoja As String, ByVal fname As String, ByVal cons As String) As Integer

        Dim ErrorMsg As Integer = 0
        Dim DSFullInfo As DataSet
        Dim FullInfo As OleDbConnection
        Dim FullFname As String

        Dim nElem As Integer
        Dim campoA As String = ""


        Try
            ' Open connection with the database.
            FullFname = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;"
            FullInfo = New OleDbConnection(FullFname)

            Dim AdapterFullInfo As New OleDbDataAdapter("select " + colhoja + " from [" + hoja + "$] order by " + colhoja, FullInfo)
            AdapterFullInfo.TableMappings.Add("Table", "Test")

            ' Fill the dataset.
            DSFullInfo = New DataSet
            AdapterFullInfo.Fill(DSFullInfo)

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString)
            Return 1

        End Try
        nElem = 0

        pgb.Maximum = Math.Max(DSFullInfo.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        System.Windows.Forms.Application.DoEvents()

        pgb.Step = 1

        For Each dr As DataRow In DSFullInfo.Tables(0).Rows
            Dim Existe As Integer

            nElem = nElem + 1
            ' Prepara los campos para la validación.
            If dr(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit Function
            End If

            Existe = 0

            ' Valida si el DRM ya se encuentra y no lo duplica en la tabla
            Dim sDato As String = dr(0).ToString.Trim.ToUpper
            ' Sorting puts repeated values next to each other, so comparing with the last value
            ' seen (campoA) checks each value once; the jump to SALTE still advances the progress
            ' bar.
            If campoA = sDato Then
                GoTo SALTE
            Else
                campoA = sDato
                ' With sorted values A, B, C and the setting B, A is logged, B stops the loop and
                ' C is never checked; the function returns 1.
                If GetSetting("ControldeActivos", "General", "UnidadNegocio", "").ToUpper.Trim = sDato Then
                    Existe = 1
                    Exit For
                End If
            End If

            If Existe <> 1 Then

                Try
                    ErrorMsg = 1
                    Dim NewRowList() = New String() {tabla, dr(0).ToString.Trim.ToUpper, "NUEVO DATO " + colhoja, nElem.ToString}
                    Me.DataGridView1.Rows.Add(NewRowList)

                Catch ex As Exception

                End Try
            End If

SALTE:
            Me.pgb.PerformStep()
            System.Windows.Forms.Application.DoEvents()

        Next

        Return ErrorMsg
    End Function


    ''' <summary>
    ''' Checks one column of a sheet against the catalog query cons and, as a side effect, caches
    ''' that catalog for actualiza. Values not found are logged as new data. Returns 1 if any were
    ''' logged or the file could not be read, otherwise 0; a blank value ends it early with 0.
    ''' </summary>
    Private Function catsimplevalida(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal colhoja As String, ByVal fname As String, ByVal cons As String) As Integer

        Dim ErrorMsg As Integer = 0
        Dim DSFullInfo As DataSet
        Dim FullInfo As OleDbConnection
        Dim FullFname As String

        Dim nElem As Integer
        Dim i As Integer
        Dim campoA As String = ""


        Try
            ' Open connection with the database.
            FullFname = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;"
            FullInfo = New OleDbConnection(FullFname)

            Dim AdapterFullInfo As New OleDbDataAdapter("select " + colhoja + " from [" + hoja + "$] order by " + colhoja, FullInfo)
            AdapterFullInfo.TableMappings.Add("Table", "Test")

            ' Fill the dataset.
            DSFullInfo = New DataSet
            AdapterFullInfo.Fill(DSFullInfo)

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString)
            Return 1

        End Try
        nElem = 0

        pgb.Maximum = Math.Max(DSFullInfo.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        System.Windows.Forms.Application.DoEvents()

        pgb.Step = 1

        ' The column name decides which form-level array receives the catalog as name@id entries
        ' split on a backslash; e.g. 'Marca' contains 'arca' and fills idMarcas. The tests are
        ' substrings, so one column name can fill more than one array. Costs load three columns,
        ' and actualiza compares the third with the business unit.
        If colhoja.Contains("arca") Then
            idMarcas = lfGetColumns(cons, 2).Split("\")
        End If

        If colhoja.Contains("odelo") Then
            idModelo = lfGetColumns(cons, 2).Split("\")
        End If

        If colhoja.Contains("escripcion") Then
            idDescripcion = lfGetColumns(cons, 2).Split("\")
        End If
        If colhoja.Contains("opiedad") Then
            idTipoPropiedad = lfGetColumns(cons, 2).Split("\")
        End If
        If colhoja.Contains("rea") Then
            idArea = lfGetColumns(cons, 2).Split("\")
        End If
        If colhoja.Contains("ctivo") Then
            idTipoActivo = lfGetColumns(cons, 2).Split("\")
        End If

        If colhoja.Contains("osto") Then
            idCentroCostos = lfGetColumns(cons, 3).Split("\")
        End If

        ' ids holds the catalog's first column, and each entry is compared whole with the sheet
        ' value.
        Dim ids() As String = lfGetColumn(cons).Split("\")

        ' nElem counts rows in sorted order, so the number logged is the position in the sorted
        ' list, not the sheet row.
        For Each dr As DataRow In DSFullInfo.Tables(0).Rows
            Dim Existe As Integer

            nElem = nElem + 1
            ' Prepara los campos para la validación.
            If dr(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit Function
            End If

            Existe = 0

            ' Valida si el DRM ya se encuentra y no lo duplica en la tabla
            Dim sDato As String = dr(0).ToString.Trim.ToUpper
            If campoA = sDato Then
                GoTo SALTE
            Else
                campoA = sDato
                For i = 0 To ids.Length - 1
                    Dim nombreExiste As String = ids(i)
                    If nombreExiste = sDato Then
                        Existe = 1
                        Exit For
                    End If
                Next
            End If

            If Existe <> 1 Then

                Try
                    ErrorMsg = 1
                    Dim NewRowList() = New String() {tabla, dr(0).ToString.Trim.ToUpper, "NUEVO DATO " + colhoja, nElem.ToString}
                    Me.DataGridView1.Rows.Add(NewRowList)

                Catch ex As Exception

                End Try
            End If

SALTE:
            Me.pgb.PerformStep()
            System.Windows.Forms.Application.DoEvents()

        Next

        Return ErrorMsg
    End Function

    ''' <summary>
    ''' Validates floors given as four sheet columns and fills idPiso for actualiza. colhoja must
    ''' select the floor and three location columns in the order compared below. Each distinct
    ''' combination is checked against the four-column list of floor, building, location and region,
    ''' and missing ones are logged under 'Piso'. Returns 1 if any were logged or the file could not
    ''' be read; a blank floor ends it early with 0.
    ''' </summary>
    Private Function catmultiplevalida(ByVal hoja As String, ByVal colhoja As String, ByVal fname As String) As Integer

        Dim ErrorMsg As Integer = 0
        Dim DSFullInfo As DataSet
        Dim FullInfo As OleDbConnection
        Dim FullFname As String

        Dim nElem As Integer
        Dim i As Integer
        Dim campoA As String = ""

        Dim sSQL As String

        Try
            ' Open connection with the database.
            FullFname = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; Extended Properties=Excel 8.0;"
            FullInfo = New OleDbConnection(FullFname)

            Dim AdapterFullInfo As New OleDbDataAdapter("select " + colhoja + " from [" + hoja + "$] order by " + colhoja, FullInfo)
            AdapterFullInfo.TableMappings.Add("Table", "Test")

            ' Fill the dataset.
            DSFullInfo = New DataSet
            AdapterFullInfo.Fill(DSFullInfo)

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString)
            Return 1

        End Try
        nElem = 0

        pgb.Maximum = Math.Max(DSFullInfo.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        System.Windows.Forms.Application.DoEvents()

        pgb.Step = 1

        sSQL = ""
        sSQL = sSQL + "  Select NombrePiso"
        sSQL = sSQL + " ,NombreEdificio "
        sSQL = sSQL + " ,NombreUbicacion "
        sSQL = sSQL + " ,NombreRegion"
        sSQL = sSQL + " ,idPiso"
        sSQL = sSQL + " from tblPiso"
        sSQL = sSQL + " INNER JOIN tblEdificio"
        sSQL = sSQL + " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSQL = sSQL + " INNER JOIN tblUbicacion"
        sSQL = sSQL + " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        sSQL = sSQL + " INNER JOIN tblRegion "
        sSQL = sSQL + " on tblRegion.idRegion = tblUbicacion.idRegion"
        sSQL = sSQL + " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio "

        ' idPiso keeps the id as a fifth field, which actualiza reads as dato(4) after matching
        ' floor and building.
        idPiso = lfGetColumns(sSQL, 5).Split("\")


        sSQL = ""
        sSQL = sSQL + "  Select NombrePiso"
        sSQL = sSQL + " ,NombreEdificio "
        sSQL = sSQL + " ,NombreUbicacion "
        sSQL = sSQL + " ,NombreRegion"
        sSQL = sSQL + " from tblPiso"
        sSQL = sSQL + " INNER JOIN tblEdificio"
        sSQL = sSQL + " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSQL = sSQL + " INNER JOIN tblUbicacion"
        sSQL = sSQL + " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        sSQL = sSQL + " INNER JOIN tblRegion "
        sSQL = sSQL + " on tblRegion.idRegion = tblUbicacion.idRegion"
        sSQL = sSQL + " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio "

        ' ids has the same rows without the id, so each entry is compared field by field.
        Dim ids() As String = lfGetColumns(sSQL, 4).Split("\")

        Dim Existe As Integer = 0
        Dim Piso As String = ""
        Dim Pais As String = ""
        Dim Ciudad As String = ""
        Dim Edificio As String = ""
        Dim sDato() As String

        For Each dr As DataRow In DSFullInfo.Tables(0).Rows

            nElem = nElem + 1

            ' Prepara los campos para la validación.
            If dr(0).ToString.Trim.ToUpper.Length <= 0 Then
                Exit Function
            End If

            Existe = 0
            Piso = dr(0).ToString.Trim.ToUpper
            Pais = dr(1).ToString.Trim.ToUpper
            Ciudad = dr(2).ToString.Trim.ToUpper
            Edificio = dr(3).ToString.Trim.ToUpper

            ' Valida si el DRM ya se encuentra y no lo duplica en la tabla
            Dim rec As String = Piso + ", " + Pais + ", " + Ciudad + ", " + Edificio

            If campoA = rec Then
                GoTo SALTE
            Else
                campoA = rec
                For i = 0 To ids.Length - 1
                    sDato = ids(i).Split("@")
                    ' An entry with fewer than four fields throws on indexing and is passed over.
                    Try
                        If sDato(0) = Piso And sDato(1) = Pais And sDato(2) = Ciudad And sDato(3) = Edificio Then
                            Existe = 1
                            Exit For
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End If

            If Existe <> 1 Then

                Try
                    ErrorMsg = 1
                    Dim NewRowList() = New String() {"Piso", rec, "NUEVO DATO " + colhoja, nElem.ToString}
                    Me.DataGridView1.Rows.Add(NewRowList)

                Catch ex As Exception

                End Try
            End If

SALTE:
            Me.pgb.PerformStep()
            System.Windows.Forms.Application.DoEvents()

        Next

        Return ErrorMsg
    End Function

End Class
