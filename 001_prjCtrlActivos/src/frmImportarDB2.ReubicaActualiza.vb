Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks every distinct non-empty value of one sheet column against the assets database and
    ''' refuses the import if any of them is already registered to a business unit other than the
    ''' one stored in the "ControldeActivos" settings. Returns 0 when every value passes, and 1 when
    ''' the workbook cannot be read or the first conflict is found; in that case the conflicting
    ''' unit's name has already been shown to the user. Only fname, hoja and colhoja shape the
    ''' query; the sheet name gets "$" appended, as in the other readers.
    ''' </summary>
    Private Function validatag(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal colhoja As String, ByVal fname As String, ByVal cons As String) As Integer
        Dim sdata As DataSet
        Dim sconn As OleDbConnection
        ' Assigning the function name sets the default result, so falling out of the loop returns
        ' 0.
        validatag = 0
        Dim tagant As String = ""
        Try
            sconn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            ' DISTINCT is applied by the Excel provider, so a tag repeated across many rows is
            ' queried only once.
            Dim sadapter As New OleDbDataAdapter("select distinct " & colhoja & " from [" & hoja & "$]", sconn)
            sadapter.TableMappings.Add("Table", "Test")
            sdata = New DataSet
            sadapter.Fill(sdata)
        Catch e As Exception
            MessageBox.Show(e.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & e.Message.ToString)
            Return 1
        End Try
        Dim ingresa As Boolean = False
        Dim i As Integer = 0
        ' Math.Max keeps Maximum at least 1, so with an empty or one-row sheet Maximum never drops
        ' below the Minimum of 1 set next.
        pgb.Maximum = Math.Max(sdata.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        pgb.Step = 1
        Dim cadena() As String = lfGetColumn(cons).Split("\")
        For Each row As DataRow In sdata.Tables(0).Rows
            i = i + 1
            ' Blank cells are skipped for the lookup but still advance the progress bar below, so
            ' the bar moves once per distinct value.
            If row(0).ToString.Trim.ToUpper.Length > 0 Then
                Dim tag As String = row(0).ToString.Trim.ToUpper

                ' tagant holds the last tag that was checked, so a value equal to the previous one
                ' is not sent to the database again.
                If tagant <> tag Then

                    Dim tagant2 As String = row(0).ToString.Trim.ToUpper
                    ' Finds a bien with this tag whose cost center belongs to a business unit
                    ' different from the stored idUnidadNegocio setting; the setting is
                    ' concatenated unquoted, so it must be numeric for the query to be valid.
                    Dim resp As String = getdato2("Select bieidbien as dato from tblbien " & _
                                                  "inner join tblCentroCostos on " & _
                                                  "idCentroCostos = bieF_Centro_Costos " & _
                                                  "inner join tblUnidadNegocio on " & _
                                                  "tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio " & _
                                                  "where tblUnidadNegocio.idUnidadNegocio <>" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & " and bieF_Tag = '" & tagant2.Trim.Replace("'", "''") & "'", "dato")
                    ' Val turns an empty or non-numeric result into 0, so only a positive bien id
                    ' counts as a conflict.
                    If Val(resp) > 0 Then
                        ' The second lookup drops the unit filter and only fetches the owning
                        ' unit's name for the message.
                        resp = getdato2("Select NombreUN as dato from tblbien " & _
                                                  "inner join tblCentroCostos on " & _
                                                  "idCentroCostos = bieF_Centro_Costos " & _
                                                  "inner join tblUnidadNegocio on " & _
                                                  "tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio " & _
                                                  "where bieF_Tag = '" & tagant2.Trim.Replace("'", "''") & "'", "dato")
                        MessageBox.Show("El tag " & tagant2 & ", se encuentra registrado en otra unidad de negocios (" & resp & "), el proceso se cancelará")
                        Return 1
                    End If
                    tagant = tag
                End If
            End If
            pgb.PerformStep()
            Application.DoEvents()
        Next
        ' validatag still holds the 0 assigned at the start, because every failure path returns 1
        ' directly.
        Return validatag
    End Function
    ''' <summary>
    ''' Reads the "ALTA" sheet and, for each row, maps catalog text to ids, upserts the bien by tag
    ''' and, if the bien already existed, records a relocation in tblES when its business unit
    ''' changed. Returns 1 if the workbook cannot be read; otherwise it returns x, which is never
    ''' assigned and therefore 0. Error rows go to DataGridView1, and pgb advances once per sheet
    ''' row.
    ''' </summary>
    Private Function reubica(ByVal fname As String) As Integer
        Dim sconn As OleDbConnection
        Dim sqlConnection1 As SqlConnection
        Dim cmd As SqlCommand
        Dim dReader As SqlDataReader
        Dim sdata As DataSet
        Dim ad As Integer = 0
        Dim no_actualizados As Integer = 0
        Dim execpt As Integer = 0
        Dim nunca_asignado As Integer = 0
        Dim exist_otra_UNe As Integer = 0
        Try
            ' pgbProgreso and lblProgreso give the overall stage, while pgb tracks the rows of
            ' this sheet.
            pgbProgreso.Value = 22
            lblProgreso.Text = "Actualizando información..."
            Application.DoEvents()
            sconn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            ' The sheet name is fixed; the columns read below (Tag, Marca, Modelo and so on) must
            ' exist in it, or row.Item throws.
            Dim sadapter As New OleDbDataAdapter("select * from [ALTA$] ", sconn)
            sadapter.TableMappings.Add("Table", "Test")
            sdata = New DataSet
            sadapter.Fill(sdata)
        Catch e As Exception
            MessageBox.Show(e.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & e.Message.ToString)
            Return 1
        End Try
        Dim ingresa As Boolean = False
        Dim i As Integer = 0
        pgb.Maximum = Math.Max(sdata.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        pgb.Step = 1
        Dim x As Integer

        For Each row As DataRow In sdata.Tables(0).Rows
            i = i + 1

            Dim aux As String
            Dim Tag, Marca, Modelo, Descripcion, Piso, Edificio, Area, ClaseActivo, TipoActivo, TipoPropiedad, CentroCostos, UnidadNegocio, TagAnterior, Serie, OrdenCompra, Observacion As String
            Tag = row.Item("Tag").ToString.Trim.ToUpper
            Marca = row.Item("Marca").ToString.Trim.ToUpper
            ' Each idMarcas entry is "text@id"; the first entry whose text equals the trimmed,
            ' upper-cased cell replaces the text with the id. For example, entry "HP@12" turns
            ' cell " hp" into "12". When nothing matches, the upper-cased text itself is written
            ' to the database.
            For i2 As Integer = 0 To idMarcas.Length - 1
                aux = idMarcas(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Marca Then
                    Marca = aux2(1)
                    Exit For
                End If
            Next
            Modelo = row.Item("Modelo").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idModelo.Length - 1
                aux = idModelo(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Modelo Then
                    Modelo = aux2(1)
                    Exit For
                End If
            Next
            Descripcion = row.Item("Descripcion").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idDescripcion.Length - 1
                aux = idDescripcion(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Descripcion Then
                    Descripcion = aux2(1)
                    Exit For
                End If
            Next
            Piso = row.Item("Piso").ToString.Trim.ToUpper
            Edificio = row.Item("Edificio").ToString.Trim.ToUpper
            ' Floor entries need both the floor text (field 0) and the building text (field 1) to
            ' match, and the id is taken from field 4, so the same floor name in two buildings
            ' maps to different ids.
            For i2 As Integer = 0 To idPiso.Length - 1
                aux = idPiso(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Piso And aux2(1) = Edificio Then
                    Piso = aux2(4)
                    Exit For
                End If
            Next
            Area = row.Item("Area").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idArea.Length - 1
                aux = idArea(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Area Then
                    Area = aux2(1)
                    Exit For
                End If
            Next


            ' The asset type is resolved by querying the database on both class and type names, so
            ' a type name only counts under its own class; lfGetDato returns the idTipoActivo
            ' column.
            Dim lsql As String
            lsql = ""
            lsql &= "Select idTipoActivo, NombreTA from tblTipoActivo "
            lsql &= "INNER JOIN tblClaseActivo on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo"
            lsql = lsql & " where NombreCA = '" & row.Item("ClaseActivo").ToString.Trim.ToUpper.Replace("'", "''") & "' and NombreTA = '" & row.Item("TipoActivo").ToString.Trim.ToUpper.Replace("'", "''") & "'"
            Dim TipoActivo_pmp As String = lfGetDato(lsql, "idTipoACtivo")
            Dim aux0 As String = row.Item("ClaseActivo").ToString.Trim.ToUpper
            TipoPropiedad = row.Item("TipoPropiedad").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idTipoPropiedad.Length - 1
                aux = idTipoPropiedad(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = TipoPropiedad Then
                    TipoPropiedad = aux2(1)
                    Exit For
                End If
            Next
            CentroCostos = row.Item("CentroCostos").ToString.Trim.ToUpper
            UnidadNegocio = row.Item("UnidadNegocio").ToString.Trim.ToUpper
            ' Cost center entries match on the center text (field 0) and the business unit text
            ' (field 2) and yield field 1, so identical center names in different units stay
            ' distinct.
            For i2 As Integer = 0 To idCentroCostos.Length - 1
                aux = idCentroCostos(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = CentroCostos And UnidadNegocio = aux2(2) Then
                    CentroCostos = aux2(1)
                    Exit For
                End If
            Next
            TagAnterior = row.Item("TagAnterior").ToString.Trim.ToUpper
            Serie = row.Item("Serie").ToString.Trim.ToUpper
            OrdenCompra = row.Item("OrdenCompra").ToString.Trim.ToUpper
            Observacion = row.Item("Observacion").ToString.Trim.ToUpper

            Dim unidadne_actual As Integer
            ' Reads the bien's current business unit before the upsert below can change its cost
            ' center; Val gives 0 when no bien has this tag, and that 0 later marks the row as a
            ' new bien.
            unidadne_actual = Val(lfGetDato("select tblCentroCostos.idUnidadNegocio as dato from tblBien inner join tblCentroCostos on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos  inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos .idUnidadNegocio where bieF_Tag = '" & Tag.Replace("'", "''") & "'", "dato"))

            ' The station number is always written as "1" on both insert and update.
            Dim estaccion As String = "1"

            Dim querys As String = ""

            ' One batch either inserts a new tblBien row or updates the existing one with the same
            ' tag, so running the same sheet twice updates rather than duplicates.
            querys = querys & "IF (NOT EXISTS(SELECT * FROM tblBien WHERE bieF_Tag = '" & Tag.ToUpper.Trim.Replace("'", "''") & "' ) )"
            querys = querys & "  BEGIN "
            querys = querys & " INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca, bieF_OrdenCompra)"
            ' Text values are stored quoted with doubled apostrophes, while OrdenCompra goes
            ' through Val and is stored as a number: "12A" becomes 12 and "abc" becomes 0.
            ' bieF_Fecha_Inventario is set to now on insert only.
            querys = querys & " VALUES ('" & TipoPropiedad.Replace("'", "''") & "','" & TipoActivo_pmp.Replace("'", "''") _
                                                    & "','" & CentroCostos.Replace("'", "''") & "','" & estaccion & "','" & Descripcion.Replace("'", "''") & "','" & Modelo.Replace("'", "''") _
                                                    & "','" & Area.Replace("'", "''") & "','" & Serie.Replace("'", "''") & "','" & TagAnterior.Replace("'", "''") & "','" & Observacion.Replace("'", "''") & "','" & Tag.Replace("'", "''") _
                                                    & "'," & pfFechaSQL(Now) & ",'" & Piso.Replace("'", "''") & "', '" & Marca.Replace("'", "''") & "', " & Val(OrdenCompra) & ")"
            querys = querys & " END"
            querys = querys & " ELSE"
            querys = querys & " BEGIN"
            querys = querys & " UPDATE tblBien "
            querys = querys & " SET bieF_Tipo_Propiedad = '" & TipoPropiedad.Replace("'", "''") & _
                                "', bieF_Centro_Costos = '" & CentroCostos.Replace("'", "''") & _
                                "', bieF_Tipo_Activo = '" & TipoActivo_pmp.Replace("'", "''") & _
                                "',bieF_No_Estacion ='" & estaccion & _
                                "',bieF_Descripcion = '" & Descripcion.Replace("'", "''") & _
                                "',bieF_Modelo = '" & Modelo.Replace("'", "''") & _
                                "',bieF_Marca = '" & Marca.Replace("'", "''") & _
                                "',bieF_Area ='" & Area.Replace("'", "''") & _
                                "',bieC_Serie ='" & Serie.Replace("'", "''") & _
                                "',bieF_Placa_Anterior ='" & TagAnterior.Replace("'", "''") & _
                                "',bieF_Observ ='" & Observacion.Replace("'", "''") & _
                                "', bieF_Piso = '" & Piso.Replace("'", "''") & "', bieF_OrdenCompra = " & Val(OrdenCompra) & " where bieF_TAG ='" & Tag.Replace("'", "''") & "'"
            querys = querys & " END"

            ' Only the first sheet column decides whether a row is processed; the mapping and the
            ' unit lookup above run even for rows that are skipped here.
            If row(0).ToString.Trim.ToUpper.Length > 0 Then
                Dim idbien As String
                ' querys is reused to hold the result text of pfExecQuery, and that text is what
                ' the checks below inspect.
                querys = pfExecQuery(querys, Nothing)

                ' A result containing "-" is counted first; only otherwise is a "0" treated as an
                ' error and logged in the grid, labelled "CLASE ACTIVO", with the first column's
                ' value and the 1-based row number i.
                If querys.Contains("-") Then
                    no_actualizados = no_actualizados + 1
                Else
                    If querys.Contains("0") Then
                        execpt = execpt + 1
                        Try
                            Dim lrow(3) As String

                            lrow(0) = "CLASE ACTIVO"
                            lrow(1) = row(0).ToString.Trim.ToUpper


                            lrow(2) = "ERROR"
                            lrow(3) = i.ToString
                            DataGridView1.Rows.Add(lrow)
                        Catch ex As Exception
                        End Try
                    Else
                        no_actualizados = no_actualizados + 1
                    End If


                End If
                'actualiza en tbles
                If unidadne_actual > 0 Then
                    ' Re-reads the unit after the upsert, so unidadne_excel reflects the cost
                    ' center now stored from the sheet.
                    Dim unidadne_excel As Integer = Val(lfGetDato("select tblUnidadNegocio.idUnidadNegocio as dato from tblBien inner join tblCentroCostos on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos  inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos .idUnidadNegocio where bieF_Tag = '" & Tag.Replace("'", "''") & "'", "dato"))
                    ' The bien id is concatenated unquoted into the numeric filters below.
                    Dim idbien_pmp As String = lfGetDato("select bieIdBien as idbien from tblbien where bief_Tag = '" & Tag.Replace("'", "''") & "'", "idbien")

                    Dim consulta As String
                    ' Counts this bien's tblES movements that are not cancelled; zero means it has
                    ' no open or recorded movement.
                    consulta = "select count(*) as conteo from tbles where idBien =" & idbien_pmp & " and isCancelado =0"

                    ' A folio is fetched for every existing bien, even when no movement ends up
                    ' being written.
                    Dim folio As String = getfolio().ToString

                    If Val(lfGetDato(consulta, "conteo")) = 0 Then

                        ' A movement is recorded only when the unit actually changed; for example,
                        ' a bien that moved from unit 3 to unit 5 gets a tblES row with 3 as the
                        ' leaving unit and 5 as the entering unit.
                        If unidadne_actual <> unidadne_excel Then
                            Dim mov As String = setmov(idbien_pmp, unidadne_excel, unidadne_actual, folio)
                            ' setmov returns "Error" when the user id cannot be found; in that
                            ' case no SQL is executed and the bien keeps its new cost center
                            ' without a movement row.
                            If mov <> "Error" Then querys = pfExecQuery(mov, Nothing)
                        End If

                    Else
                        Dim elfolio As Integer

                        ' Incomplete movements are cancelled first, so only completed ones remain
                        ' for the comparison below; setmov writes iscompleto = 1, so its rows are
                        ' not cancelled here.
                        querys = pfExecQuery("update tblES set iscancelado =1 " & _
                                             " where idBien =" & idbien_pmp & " and iscompleto = 0", Nothing)

                        elfolio = lfGetDato("select top 1 Folio, idUNS as conteo  from tblES where idBien = " & idbien_pmp & " order by Folio desc ", "conteo")
                        ' With existing movements, the reference unit becomes the entering unit
                        ' (idUNE) of the highest-folio movement, replacing the value read from
                        ' tblBien before the upsert.
                        unidadne_actual = lfGetDato("select top 1 Folio, idUNE as conteo  from tblES where idBien = " & idbien_pmp & " order by Folio desc ", "conteo")
                        If unidadne_actual <> unidadne_excel Then
                            Dim mov As String = setmov(idbien_pmp, unidadne_excel, unidadne_actual, folio)
                            If mov <> "Error" Then querys = pfExecQuery(mov, Nothing)
                        End If

                    End If
                Else
                    ' Rows for new biens only change the label; no movement is written for them.
                    lblProgreso.Text = "es nuevo"
                End If
                ' querys is cleared here, but it is rebuilt at the start of every row anyway.
                querys = ""
            End If
            pgb.PerformStep()
            Application.DoEvents()
        Next
        Return x
    End Function
    ''' <summary>
    ''' Builds, but does not run, an INSERT for one completed relocation in tblES. The values fill,
    ''' in order: folio, bien, ispendiente, istransito and iscompleto as 1, isfacturado,
    ''' iscambiofolio and iscancelado as 0, idPisoS as 0, then idUNS from salida and idUNE from
    ''' entrada, the user as responsible, idTipoSalida 20, four timestamps set to now, an empty
    ''' fePermisoProv, folioAnt 0 and entrega 'REUBICACION'.
    ''' </summary>
    Private Function setmov(ByVal idbien As String, ByVal entrada As String, ByVal salida As String, ByVal fol As String) As String
        Dim i As Integer
        Dim i2 As String
        Dim fols As String

        fols = fol
        ' The responsible user comes from the stored "Usu" setting; an empty id stops the build
        ' and returns "Error", which the callers check before executing anything.
        i2 = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        If i2.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Return "Error"
        End If
        ' fols, salida, entrada and i2 are concatenated unquoted, so they must be numeric; only
        ' idbien is quoted and has its apostrophes doubled.
        setmov = "INSERT INTO tblES (" & _
                        " [Folio], [idBien], [ispendiente], [istransito], [iscompleto], [isfacturado], [iscambiofolio], [iscancelado]," & _
                        " [idPisoS], [idUNS], [idUNE], [idResponsable], [idTipoSalida], [feReg], [fePendiente], [feTransito]" & _
                        " ,[feCompleto],[fePermisoProv] ,[folioAnt] " & _
                        ", entrega" & _
                        ") VALUES (" & fols & _
                        ",'" & idbien.Replace("'", "''") & "'" & _
                        ",1" & _
                        ",1" & _
                        ",1" & _
                        ",0" & _
                        ",0" & _
                        ",0" & _
                        ",0" & _
                        ", " & salida & ", " & entrada & ", " & i2 & ", 20" & "," & pfFechaSQL(DateTime.Now) & "" & "," & pfFechaSQL(DateTime.Now) & "" & "," & pfFechaSQL(DateTime.Now) & "" & "," & pfFechaSQL(DateTime.Now) & "" & ",''" & _
                        ",0,'REUBICACION')"

    End Function
    ''' <summary>
    ''' Imports the "ALTA" sheet as new or updated biens for the business unit the user is logged
    ''' into. It uses the same catalog mapping and the same upsert as reubica, but it cancels on the
    ''' first row whose unit differs from the stored setting or whose tag belongs to another unit.
    ''' It also removes the tag from tblBienBaja and reports how many rows were sent. Returns 1 on a
    ''' read failure or a cancellation, otherwise 0.
    ''' </summary>
    Function actualiza(ByVal fname As String) As Integer
        Dim sconn As OleDbConnection
        Dim sqlConnection1 As SqlConnection
        Dim cmd As SqlCommand
        Dim dReader As SqlDataReader
        Dim sdata As DataSet
        Dim ad As Integer = 0
        Dim no_actualizados As Integer = 0
        Dim execpt As Integer = 0
        Dim nunca_asignado As Integer = 0
        Dim exist_otra_UNe As Integer = 0
        Try
            pgbProgreso.Value = 22
            lblProgreso.Text = "Actualizando información..."
            Application.DoEvents()
            sconn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim sadapter As New OleDbDataAdapter("select * from [ALTA$] ", sconn)
            sadapter.TableMappings.Add("Table", "Test")
            sdata = New DataSet
            sadapter.Fill(sdata)
        Catch e As Exception
            MessageBox.Show(e.Message.ToString)
            MessageBox.Show("El archivo no está disponible: " & e.Message.ToString)
            Return 1
        End Try
        Dim ingresa As Boolean = False
        Dim i As Integer = 0
        ' Same progress-bar setup as reubica: Maximum is at least 1 to stay at or above Minimum.
        pgb.Maximum = Math.Max(sdata.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        pgb.Step = 1
        Dim x As Integer
        ' contalta counts rows sent to the database, whatever result pfExecQuery gives.
        Dim contalta As Integer = 0

        For Each row As DataRow In sdata.Tables(0).Rows
            i = i + 1
            Dim Tag, Marca, Modelo, Descripcion, Piso, Edificio, Area, ClaseActivo, TipoActivo, TipoPropiedad, CentroCostos, UnidadNegocio, TagAnterior, Serie, OrdenCompra, Observacion As String
            Dim aux As String
            Tag = row.Item("Tag").ToString.Trim.ToUpper
            Marca = row.Item("Marca").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idMarcas.Length - 1
                aux = idMarcas(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Marca Then
                    Marca = aux2(1)
                    Exit For
                End If
            Next
            Modelo = row.Item("Modelo").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idModelo.Length - 1
                aux = idModelo(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Modelo Then
                    Modelo = aux2(1)
                    Exit For
                End If
            Next
            Descripcion = row.Item("Descripcion").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idDescripcion.Length - 1
                aux = idDescripcion(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Descripcion Then
                    Descripcion = aux2(1)
                    Exit For
                End If
            Next
            Piso = row.Item("Piso").ToString.Trim.ToUpper
            Edificio = row.Item("Edificio").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idPiso.Length - 1
                aux = idPiso(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Piso And aux2(1) = Edificio Then
                    Piso = aux2(4)
                    Exit For
                End If
            Next
            Area = row.Item("Area").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idArea.Length - 1
                aux = idArea(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = Area Then
                    Area = aux2(1)
                    Exit For
                End If
            Next
            Dim lsql As String
            lsql = ""

            lsql &= "Select idTipoActivo, NombreTA from tblTipoActivo "
            lsql &= "INNER JOIN tblClaseActivo on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo"
            lsql = lsql & " where NombreCA = '" & row.Item("ClaseActivo").ToString.Trim.ToUpper.Replace("'", "''") & "' and NombreTA = '" & row.Item("TipoActivo").ToString.Trim.ToUpper.Replace("'", "''") & "'"
            Dim TipoActivo_pmp As String = lfGetDato(lsql, "idTipoACtivo")
            Dim aux0 As String = row.Item("ClaseActivo").ToString.Trim.ToUpper
            TipoPropiedad = row.Item("TipoPropiedad").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idTipoPropiedad.Length - 1
                aux = idTipoPropiedad(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = TipoPropiedad Then
                    TipoPropiedad = aux2(1)
                    Exit For
                End If
            Next
            CentroCostos = row.Item("CentroCostos").ToString.Trim.ToUpper
            UnidadNegocio = row.Item("UnidadNegocio").ToString.Trim.ToUpper
            For i2 As Integer = 0 To idCentroCostos.Length - 1
                aux = idCentroCostos(i2)
                Dim aux2() As String = aux.Split("@")
                If aux2(0) = CentroCostos And UnidadNegocio = aux2(2) Then
                    CentroCostos = aux2(1)
                    Exit For
                End If
            Next
            ' paso is only True when the method reaches the tag check, because the mismatch branch
            ' returns at once.
            Dim paso As Boolean = False
            ' The sheet's UnidadNegocio text must equal the stored "UnidadNegocio" setting after
            ' trimming and upper-casing; this runs before the first-column check, so even a row
            ' with a blank first column is validated.
            If GetSetting("ControldeActivos", "General", "UnidadNegocio", "").ToUpper.Trim = UnidadNegocio Then
                paso = True
            Else
                MessageBox.Show("Ingresó una unidad de negocio donde no está logueado(" & UnidadNegocio & "), el proceso se cancelará")
                ' Cancelling here leaves earlier rows of the same sheet already written, and the
                ' final summary message is not shown.
                Return 1
            End If
            If paso = True Then
                ' Same cross-unit tag check as validatag, but done per row with the sheet's Tag
                ' column rather than over distinct values.
                Dim resp As String = getdato2("Select bieidbien as dato from tblbien " & _
                                              "inner join tblCentroCostos on " & _
                                              "idCentroCostos = bieF_Centro_Costos " & _
                                              "inner join tblUnidadNegocio on " & _
                                              "tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio " & _
                                              "where tblUnidadNegocio.idUnidadNegocio <>" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & " and bieF_Tag = '" & Tag.Trim.Replace("'", "''") & "'", "dato")
                If Val(resp) > 0 Then
                    resp = getdato2("Select NombreUN as dato from tblbien " & _
                                              "inner join tblCentroCostos on " & _
                                              "idCentroCostos = bieF_Centro_Costos " & _
                                              "inner join tblUnidadNegocio on " & _
                                              "tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio " & _
                                              "where bieF_Tag = '" & Tag.Trim.Replace("'", "''") & "'", "dato")
                    MessageBox.Show("El tag " & Tag & ", se encuentra registrado en otra unidad de negocios (" & resp & "), el proceso se cancelará")
                    Return 1
                End If

            End If
            TagAnterior = row.Item("TagAnterior").ToString.Trim.ToUpper
            Serie = row.Item("Serie").ToString.Trim.ToUpper
            OrdenCompra = row.Item("OrdenCompra").ToString.Trim.ToUpper
            Observacion = row.Item("Observacion").ToString.Trim.ToUpper
            Dim estaccion As String = "1"

            Dim querys As String = ""

            querys = querys & "IF (NOT EXISTS(SELECT * FROM tblBien WHERE bieF_Tag = '" & Tag.ToUpper.Trim.Replace("'", "''") & "' ) )"
            querys = querys & "  BEGIN "
            ' Unlike reubica, an insert here also sets bieC_Fecha_Adquisicion to now; the update
            ' branch leaves both dates unchanged.
            querys = querys & " INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca, bieF_OrdenCompra, bieC_Fecha_Adquisicion)"
            querys = querys & " VALUES ('" & TipoPropiedad.Replace("'", "''") & "','" & TipoActivo_pmp.Replace("'", "''") _
                                                      & "','" & CentroCostos.Replace("'", "''") & "','" & estaccion & "','" & Descripcion.Replace("'", "''") & "','" & Modelo.Replace("'", "''") _
                                                      & "','" & Area.Replace("'", "''") & "','" & Serie.Replace("'", "''") & "','" & TagAnterior.Replace("'", "''") & "','" & Observacion.Replace("'", "''") & "','" & Tag.Replace("'", "''") _
                                                      & "'," & pfFechaSQL(Now) & ",'" & Piso.Replace("'", "''") & "', '" & Marca.Replace("'", "''") & "', " & Val(OrdenCompra) & ", " & pfFechaSQL(Now) & ")"
            querys = querys & " END"
            querys = querys & " ELSE"
            querys = querys & " BEGIN"
            querys = querys & " UPDATE tblBien "
            querys = querys & " SET bieF_Tipo_Propiedad = '" & TipoPropiedad.Replace("'", "''") & _
                                "', bieF_Centro_Costos = '" & CentroCostos.Replace("'", "''") & _
                                "', bieF_Tipo_Activo = '" & TipoActivo_pmp.Replace("'", "''") & _
                                "',bieF_No_Estacion ='" & estaccion & _
                                "',bieF_Descripcion = '" & Descripcion.Replace("'", "''") & _
                                "',bieF_Modelo = '" & Modelo.Replace("'", "''") & _
                                "',bieF_Marca = '" & Marca.Replace("'", "''") & _
                                "',bieF_Area ='" & Area.Replace("'", "''") & _
                                "',bieC_Serie ='" & Serie.Replace("'", "''") & _
                                "',bieF_Placa_Anterior ='" & TagAnterior.Replace("'", "''") & _
                                "',bieF_Observ ='" & Observacion.Replace("'", "''") & _
                                "', bieF_Piso = '" & Piso.Replace("'", "''") & "', bieF_OrdenCompra = " & Val(OrdenCompra) & " where bieF_TAG ='" & Tag.Replace("'", "''") & "'"
            querys = querys & " END"

            If row(0).ToString.Trim.ToUpper.Length > 0 Then
                Dim equery As String
                Dim idbien As String
                ' The delete is built before the upsert runs and then executed after it, so a tag
                ' listed in tblBienBaja leaves that table once it is imported, whatever the upsert
                ' result.
                equery = "delete from tblBienBaja where bieF_Tag = '" & Tag.Trim.Replace("'", "''") & "'"
                querys = pfExecQuery(querys, Nothing)
                contalta = contalta + 1
                pfExecQuery(equery, Nothing)
                ' Same result classification as in reubica: "-" is checked first, a "0" adds an
                ' error row to the grid, and anything else falls into the last branch.
                If querys.Contains("-") Then
                    no_actualizados = no_actualizados + 1
                Else

                    If querys.Contains("0") Then
                        execpt = execpt + 1
                        Try
                            Dim lrow(3) As String

                            lrow(0) = "CLASE ACTIVO"
                            lrow(1) = row(0).ToString.Trim.ToUpper


                            lrow(2) = "ERROR"
                            lrow(3) = i.ToString
                            DataGridView1.Rows.Add(lrow)
                        Catch ex As Exception
                        End Try
                    Else
                        no_actualizados = no_actualizados + 1
                    End If


                End If
            End If
            pgb.PerformStep()
            Application.DoEvents()
        Next
        ' The count shown includes rows whose upsert reported an error.
        MessageBox.Show("Proceso finalizado, bienes de alta:" & contalta.ToString)
        ' x is never assigned, so a completed run returns 0.
        Return x
    End Function
End Class
