Imports System.Data.OleDb

Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the ALTA sheet of the workbook at fname one column at a time. The TAG count is the
    ''' reference, and each later column must report the same count; if one differs, the check names
    ''' that column and returns False. Each step sets pgbProgreso and lblProgreso and calls DoEvents
    ''' so the form repaints between queries. It returns True once every column matches, even when
    ''' the business-unit check below finds a problem.
    ''' </summary>
    Public Function validaconteo(ByVal fname As String) As Boolean
        Dim campos As String
        Dim totales As Integer = 0

        pgbProgreso.Value =1
        lblProgreso.Text = "Conteo tag"
        System.Windows.Forms.Application.DoEvents()
        ' cuentadatos counts non-null cells in the named column. A row with a TAG but a blank
        ' Marca therefore fails the Marca step. For example, 120 tags and 119 marcas stop the
        ' check at Marca.
        totales = cuentadatos("", "", "ALTA", "TAG", fname, "")
        ' A count that could not be read is -1 and stops the check.
        If totales < 0 Then Return False

        pgbProgreso.Value = 2
        lblProgreso.Text = "Conteo Marca"
        System.Windows.Forms.Application.DoEvents()
        ' Every later block repeats this pattern. The column name must be written exactly as the
        ' sheet header, because cuentadatos puts it unquoted inside COUNT() in the SQL text.
        If cuentadatos("", "", "ALTA", "Marca", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Marca")
            Return False
        End If

        pgbProgreso.Value = 3
        lblProgreso.Text = "Conteo Modelo"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "Modelo", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Modelo")
            Return False
        End If

        pgbProgreso.Value = 4
        lblProgreso.Text = "Conteo Descripción"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "Descripcion", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Descripcion")
            Return False
        End If

        pgbProgreso.Value = 5
        lblProgreso.Text = "Conteo Edificio"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "Edificio", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Edificio")
            Return False
        End If

        pgbProgreso.Value = 6
        lblProgreso.Text = "Conteo Piso"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "Piso", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Piso")
            Return False
        End If

        pgbProgreso.Value = 7
        lblProgreso.Text = "Conteo Area"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "Area", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Area")
            Return False
        End If

        pgbProgreso.Value = 8
        lblProgreso.Text = "Conteo Clase Activo"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "ClaseActivo", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de ClaseActivo")
            Return False
        End If

        pgbProgreso.Value = 9
        lblProgreso.Text = "Conteo Tipo de Propiedad"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "TipoPropiedad", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de TipoPropiedad")
            Return False
        End If

        pgbProgreso.Value = 10
        lblProgreso.Text = "Ubicación"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "Ubicacion", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Ubicacion")
            Return False
        End If

        pgbProgreso.Value = 11
        lblProgreso.Text = "Conteo Región"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "Region", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Region")
            Return False
        End If

        pgbProgreso.Value = 12
        lblProgreso.Text = "Conteo Centro de Costos"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "CentroCostos", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Centro de Costos")
            Return False
        End If

        pgbProgreso.Value = 12
        lblProgreso.Text = "Conteo Unidad de Negocio"
        System.Windows.Forms.Application.DoEvents()
        If cuentadatos("", "", "ALTA", "UnidadNegocio", fname, "") <> totales Then
            MessageBox.Show("No coincide conteo de Unidad de Negocio")
            Return False
        End If

        pgbProgreso.Value = 12
        lblProgreso.Text = "Valida UnidadNegocio"
        System.Windows.Forms.Application.DoEvents()
        'ESTA FUNCION VALIDA QUE TODOS LOS ACTIVOS PERTENEZCAN A LA MISMA UNIDAD DE NEGOCIO
        If CuentaUN("", "", "ALTA", "UnidadNegocio", fname, "") = 1 Then
            ' Only a result of 1 from CuentaUN sets tipoerror and shows the message. The function
            ' still goes on to return True, so this outcome reaches callers only through tipoerror
            ' and the message box.
            tipoerror = "EQUIVOCACION DE UNIDAD DE NEGOCIO"
            MessageBox.Show("Diferentes Unidades de Negocio")
        End If

        Return True

    End Function
    ''' <summary>
    ''' Runs a COUNT of colhoja over the sheet named by hoja through the ACE OLE DB provider and
    ''' returns the number. On any open or read error it shows the message twice and returns -1,
    ''' which validaconteo treats as failure.
    ''' </summary>
    Private Function cuentadatos(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal colhoja As String, ByVal fname As String, ByVal cons As String) As Integer
        Dim cnn As OleDbConnection
        Dim ds As DataSet
        Dim conteo As Integer = Val("")
        Dim tagact As String = ""

        Try
            'fichero de excel origen
            cnn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; " & "Extended Properties=Excel 8.0;")
            ' The sheet name gets a trailing $ and square brackets, which is how the Excel
            ' provider addresses a worksheet. COUNT of a column skips null cells.
            Dim da As New OleDb.OleDbDataAdapter("select count (" & colhoja & ") from [" & hoja & "$]", cnn)
            da.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            ' Fill opens and closes the connection itself, so cnn is never opened explicitly here.
            da.Fill(ds)

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & exc.Message.ToString)
            Return -1
        End Try

        ' Adaptarse al tamaño de nuestra tabla
        Dim dCount As Integer = 0

        ' A count query yields a single row, so Maximum becomes Math.Max(0, 1) = 1. The floor of 1
        ' keeps Maximum from falling below Minimum.
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        System.Windows.Forms.Application.DoEvents()
        pgb.Step = 1

        Dim vCampos As String() = lfGetColumn(cons).Split("\")

        Dim idx As Integer = 0


        ' The aggregate returns a single row, so the loop returns its first cell converted with
        ' Val. The final Return is reached only if the result has no rows.
        For Each dRow As DataRow In ds.Tables(0).Rows
            Return (Val(dRow(0).ToString.Trim.ToUpper))
        Next

        Return conteo


    End Function

    ''' <summary>
    ''' Reads every row of the ALTA sheet and writes each asset to tblBien, inserting it when its
    ''' tag is new and updating it otherwise. Before the write, text columns are translated through
    ''' lookup arrays whose entries are split on @. For assets that already existed, it compares the
    ''' business unit before and after the write. When the unit changed, it records a relocation
    ''' movement in tblES through setmov. It returns 1 if the sheet cannot be read.
    ''' </summary>
    Private Function reubica(ByVal fname As String) As Integer
        Dim cnn As OleDbConnection
        Dim ds As DataSet
        Dim idscns As Integer = 0
        Dim upds As Integer = 0
        Dim insertrec As Integer = 0
        Dim filainsert As Integer = 0
        Dim Query As String = ""
        Dim idx As Integer

        Try
            pgbProgreso.Value = 22
            lblProgreso.Text = "Actualizando información..."
            System.Windows.Forms.Application.DoEvents()
            'fichero de excel origen
            cnn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" + fname + " '; " & "Extended Properties=Excel 8.0;")
            Dim da As New OleDb.OleDbDataAdapter("select * from [ALTA$] ", cnn)
            da.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            da.Fill(ds)

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & exc.Message.ToString)
            Return 1
        End Try
        Dim linea As Integer = 0

        ' Maximum is the row count minus one, with a floor of 1, and PerformStep runs once per
        ' row. For example, 50 rows give Maximum 49, and the last step stays clamped at the
        ' maximum.
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        System.Windows.Forms.Application.DoEvents()
        pgb.Step = 1

        For Each dRow As DataRow In ds.Tables(0).Rows

            Dim bCancela As Boolean
            linea = linea + 1

            Dim tag As String = dRow("Tag").ToString.Trim.ToUpper
            Dim marca As String = dRow("Marca").ToString.Trim.ToUpper
            ' Each lookup compares the trimmed, upper-cased cell with field 0 of an entry and, on
            ' the first match, replaces the value with field 1. With no match, the cell text is
            ' kept and written to the database as it stands.
            For idx = 0 To idMarcas.Length - 1
                Dim vCampos As String() = idMarcas(idx).Split("@")
                If vCampos(0) = marca Then
                    marca = vCampos(1)
                    Exit For
                End If

            Next
            Dim modelo As String = dRow("Modelo").ToString.Trim.ToUpper
            For idx = 0 To idModelo.Length - 1
                Dim vCampos As String() = idModelo(idx).Split("@")
                If vCampos(0) = modelo Then
                    modelo = vCampos(1)
                    Exit For
                End If

            Next
            Dim descripcion As String = dRow("Descripcion").ToString.Trim.ToUpper
            For idx = 0 To idDescripcion.Length - 1
                Dim vCampos As String() = idDescripcion(idx).Split("@")
                If vCampos(0) = descripcion Then
                    descripcion = vCampos(1)
                    Exit For
                End If

            Next
            Dim Piso As String = dRow("Piso").ToString.Trim.ToUpper
            Dim Edificio As String = dRow("Edificio").ToString.Trim.ToUpper
            ' Floors match on floor and building together: field 0 must equal Piso and field 1
            ' must equal Edificio. The replacement comes from field 4, so a matching entry needs
            ' at least five fields.
            For idx = 0 To idPiso.Length - 1
                Dim vCampos As String() = idPiso(idx).Split("@")
                If vCampos(0) = Piso And vCampos(1) = Edificio Then
                    Piso = vCampos(4)
                    Exit For
                End If

            Next


            Dim Area As String = dRow("Area").ToString.Trim.ToUpper


            For idx = 0 To idArea.Length - 1
                Dim vCampos As String() = idArea(idx).Split("@")
                If vCampos(0) = Area Then
                    Area = vCampos(1)
                    Exit For
                End If

            Next

            Dim claseactivo As String


            ' The asset type id comes from the database rather than from an array. The row's
            ' ClaseActivo, with its quotes doubled, must match NombreCA, and only a type whose
            ' NombreTA is empty qualifies.
            claseactivo = lfGetDato("" & _
                                        "Select idTipoActivo, NombreTA from tblTipoActivo " & _
                                        "INNER JOIN tblClaseActivo on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo" & _
                                        " where NombreCA = '" & dRow("ClaseActivo").ToString.Trim.ToUpper.Replace("'", "''") & "' and NombreTA = ''", "idTipoACtivo")

            Dim TipoPropiedad As String = dRow("TipoPropiedad").ToString.Trim.ToUpper
            For idx = 0 To idTipoPropiedad.Length - 1
                Dim vCampos As String() = idTipoPropiedad(idx).Split("@")
                If vCampos(0) = TipoPropiedad Then
                    TipoPropiedad = vCampos(1)
                    Exit For
                End If

            Next


            Dim CentroCostos As String = dRow("CentroCostos").ToString.Trim.ToUpper
            Dim UnidadNeg As String = dRow("UnidadNegocio").ToString.Trim.ToUpper

            For idx = 0 To idCentroCostos.Length - 1
                Dim vCampos As String() = idCentroCostos(idx).Split("@")
                ' Cost centers match on name and business unit together: field 0 must equal the
                ' cell and field 2 the row's UnidadNegocio, with field 1 as the replacement. This
                ' lets the same center name map to different ids in different units.
                If vCampos(0) = CentroCostos And UnidadNeg = vCampos(2) Then
                    CentroCostos = vCampos(1)
                    Exit For
                End If

            Next

            Dim tagant As String = dRow("TagAnterior").ToString.Trim.ToUpper
            Dim serie As String = dRow("Serie").ToString.Trim.ToUpper
            Dim ordencompra As String = dRow("OrdenCompra").ToString.Trim.ToUpper
            Dim observacion As String = dRow("Observacion").ToString.Trim.ToUpper

            ' Se duplican las comillas simples de los textos que van en las consultas
            tag = tag.Replace("'", "''")
            ' Doubling the quotes keeps a value from ending the SQL string literal it is
            ' concatenated into. Edificio and UnidadNeg are compared only in memory and never
            ' reach the SQL text. ordencompra goes through Val, so it is written as a number.
            marca = marca.Replace("'", "''")
            modelo = modelo.Replace("'", "''")
            descripcion = descripcion.Replace("'", "''")
            Piso = Piso.Replace("'", "''")
            Area = Area.Replace("'", "''")
            claseactivo = claseactivo.Replace("'", "''")
            TipoPropiedad = TipoPropiedad.Replace("'", "''")
            CentroCostos = CentroCostos.Replace("'", "''")
            tagant = tagant.Replace("'", "''")
            serie = serie.Replace("'", "''")
            observacion = observacion.Replace("'", "''")

            '' se está utilizando para validar que no sea un activo nuevo
            Dim conteo As Integer = Val(lfGetDato("select tblCentroCostos.idUnidadNegocio as dato from tblBien inner join tblCentroCostos on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos  inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos .idUnidadNegocio where bieF_Tag = '" & tag & "'", "dato"))
            ' Every row writes "1" into bieF_No_Estacion.
            Dim idUserResp As String = "1"

            ' The statement is one T-SQL batch that tests for the tag and then either inserts or
            ' updates, so the test and the write reach the server together. bieF_Fecha_Inventario
            ' is set only on insert.
            Query = ""
            ' ' Códido SQL para controlar la carga de información, actualiza si existe o crea en la base de datos
            Query = Query & "IF (NOT EXISTS(SELECT * FROM tblBien WHERE bieF_Tag = '" & tag.ToUpper.Trim() & "' ) )"
            Query = Query & "  BEGIN "

            Query = Query & " INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca, bieF_OrdenCompra)"
            Query = Query & " VALUES ('" & TipoPropiedad & "','" & claseactivo & "','" & CentroCostos & "','" & idUserResp & "','" & descripcion & "','" & modelo & "','" & Area & "','" & serie & "','" & tagant & "','" & observacion & "','" & tag & "'," & pfFechaSQL(Now()) & ",'" & Piso & "', '" & marca & "', " & Val(ordencompra) & ")"
            Query = Query & " END"
            Query = Query & " ELSE"
            Query = Query & " BEGIN"
            Query = Query & " UPDATE tblBien "
            Query = Query & " SET bieF_Tipo_Propiedad = '" & TipoPropiedad & "', bieF_Centro_Costos = '" & CentroCostos & "', bieF_Tipo_Activo = '" & claseactivo & "',bieF_No_Estacion ='" & idUserResp & "',bieF_Descripcion = '" & descripcion & "',bieF_Modelo = '" & modelo & "',bieF_Marca = '" & marca & "',bieF_Area ='" & Area & "',bieC_Serie ='" & serie & "',bieF_Placa_Anterior ='" & tagant & "',bieF_Observ ='" & observacion & "', bieF_Piso = '" & Piso & "', bieF_OrdenCompra = " & Val(ordencompra) & " where bieF_TAG ='" & tag & "'"
            Query = Query & " END"

            ' Rows whose first column is blank are not written, but the movement logic below still
            ' runs for them.
            If dRow(0).ToString.Trim.ToUpper.Length > 0 Then

                ' ejecuta querys necesarias
                Query = pfExecQuery(Query, Nothing)
                ' The text returned by pfExecQuery is classified by substring. Text containing "-"
                ' counts as an update. Otherwise, text containing "0" counts as an error and adds
                ' a grid row with the tag and sheet line. Anything else counts as an insert.
                ' Because "-" is tested first, text with both characters counts as an update.
                If Query.Contains("-") Then
                    upds = upds + 1
                Else
                    If Query.Contains("0") Then
                        idscns = idscns + 1
                        ' A failure to add the grid row is ignored, so one row cannot stop the
                        ' import.
                        Try
                            Me.DataGridView1.Rows.Add(New String() {"CLASE ACTIVO", dRow(0).ToString.Trim.ToUpper, "ERROR", linea.ToString()})
                        Catch ex As Exception

                        End Try
                    Else
                        insertrec = insertrec + 1
                    End If
                End If
            End If

            If conteo > 0 Then
                ' idUNE is read after the write, so it holds the asset's new business unit.
                ' Comparing it with the old unit in conteo, or with the last movement, detects a
                ' relocation.
                Dim idUNE As Integer = Val(lfGetDato("select tblUnidadNegocio.idUnidadNegocio as dato from tblBien inner join tblCentroCostos on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos  inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos .idUnidadNegocio where bieF_Tag = '" & tag & "'", "dato"))
                Dim idbien As String = lfGetDato("select bieIdBien as idbien from tblbien where bief_Tag = '" & tag & "'", "idbien")
                Dim consulta As String = "select count(*) as conteo from tbles where idBien =" & idbien & " and isCancelado =0"

                Dim fol As String = getfolio.ToString

                ' When the asset has uncancelled movements, those not yet complete are cancelled
                ' first. The newest movement by Folio then supplies the units to compare.
                If Val(lfGetDato(consulta, "conteo")) <> 0 Then
                    Query = pfExecQuery("update tblES set iscancelado =1 " & _
                                        " where idBien =" & idbien & _
                                        " and iscompleto = 0", Nothing)

                    ' Both reads take the top row ordered by Folio descending. unmov is that
                    ' movement's idUNS and unmovEntrada is its idUNE.
                    Dim unmov As Integer = lfGetDato("select top 1 Folio, idUNS as conteo  from tblES" & _
                                                     " where idBien = " & idbien & _
                                                     " order by Folio desc ", "conteo")

                    Dim unmovEntrada As Integer = lfGetDato("select top 1 Folio, idUNE as conteo  from tblES" & _
                                                     " where idBien = " & idbien & _
                                                     " order by Folio desc ", "conteo")

                    ' A movement is added only when the latest destination differs from the new
                    ' unit; it runs from the latest source to idUNE. Example: last idUNS 3 and
                    ' idUNE 5 with new unit 7 gives a movement from 3 to 7, while new unit 5 adds
                    ' nothing.
                    If unmovEntrada <> idUNE Then

                        Dim mov As String = setmov(idbien, idUNE, unmov, fol)
                        ' setmov returns the text "Error" instead of SQL when the user cannot be
                        ' resolved, and that case skips execution.
                        If mov <> "Error" Then Query = pfExecQuery(mov, Nothing)

                    End If

                Else
                    ' With no active movements, the old unit in conteo is the source. Old unit 4
                    ' and new unit 6 record a movement from 4 to 6.
                    If conteo <> idUNE Then
                        Dim mov As String = setmov(idbien, idUNE, conteo, fol)
                        If mov <> "Error" Then Query = pfExecQuery(mov, Nothing)
                    End If
                End If
            Else

                lblProgreso.Text = "es nuevo"
            End If
            ' Query is cleared after each row so no statement text carries over to the next row.
            Query = ""
            pgb.PerformStep()
            System.Windows.Forms.Application.DoEvents()
        Next

        Return filainsert


    End Function

    ''' <summary>
    ''' Builds, but does not run, the INSERT for a relocation movement of asset idbien. entrada
    ''' becomes the destination idUNE, salida the source idUNS, and fol the folio. The responsible
    ''' user comes from the "Usu" value under the ControldeActivos application settings, resolved
    ''' through lfidUser.
    ''' </summary>
    Private Function setmov(ByVal idbien As String, ByVal entrada As String, ByVal salida As String, ByVal fol As String) As String

        Dim query As String = ""

        Dim folmov As String = fol
        Dim Usuario As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        ''Comprobamos que el usuario responsable exista
        If Usuario.Length <= 0 Then
            ' An empty user id stops here with the marker "Error", which both callers in reubica
            ' test before executing.
            MessageBox.Show("Error obteniendo idFuncionario")
            Return "Error"
        End If

        'Insertamos el movimiento del bien
        query = "INSERT INTO tblES (" & _
                            " [Folio], [idBien], [ispendiente], [istransito], [iscompleto], [isfacturado], [iscambiofolio], [iscancelado]," & _
                            " [idPisoS], [idUNS], [idUNE], [idResponsable], [idTipoSalida], [feReg], [fePendiente], [feTransito]" & _
                            " ,[feCompleto],[fePermisoProv] ,[folioAnt] " & _
                            ", entrega" & _
                             ") VALUES (" & _
                            folmov & _
                            ",'" & idbien & "'" & _
                            ",1" & _
                            ",1" & _
                            ",1" & _
                            ",0" & _
                            ",0" & _
                            ",0" & _
                            ",0" & _
                            ", " & salida & _
                            ", " & entrada & _
                            ", " & Usuario & _
                            ", 20" & _
                            "," & pfFechaSQL(Now()) & "," & pfFechaSQL(Now()) & "," & pfFechaSQL(Now()) & "," & _
                            pfFechaSQL(Now()) & ",''" & _
                            ",0,'REUBICACION')"


        ' Values pair with the column list by position, so adding or reordering a column means
        ' editing both lists. The movement is stored as pending, in transit and complete at once,
        ' not invoiced and not cancelled, with idTipoSalida 20 and the four timestamps set to now.
        ' folmov, salida, entrada and Usuario are concatenated without quotes, so each must be
        ' numeric text.
        Return query

    End Function


End Class
