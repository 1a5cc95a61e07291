Namespace prjNegocios
    ''' <summary>
    ''' An asset row of Bienes. pcfBuscar loads one by Id together with its category, brand and
    ''' state descriptions. pcfGuardar and pcfModificar write the same 42 columns from lfValores,
    ''' after storing the observation text in its own table.
    ''' </summary>
    Public Class cBien
        Private Const cstCampos As String = "bieIdCat, bieIdMarca, bieIdEstado, bieIdObser, bieBienDesc, bieModelo, bieNumSerie, bieColor, bieMaterial, bieClave, " &
            "bieCBGobierno, bieCBDependencia, bieFechaIngreso, bieDisponible, bieActivo, bieImpreso, bieUbicacion, bieCosto, bieNoCompania, bieIdUbicacion, " &
            "biePiso, bieCodigoEntidad, bieCentroCostos, bieNoActivo, bieInventarioAnt, bieStatusActivo, bieActivoPadre, bieNoFactura, bieNoProveedor, " &
            "bieConvenioAdquisicion, bieFechaAdquisicion, bieFechaInicioDepreciacion, bieTipoDepreciacion, biePorcDepreciacion, bieMesesVidaUtilTotal, " &
            "bieMesesAcumulados, bieVidaMesesPorAmortizar, bieCodigoDistribucionContable, bieDepreciacionAcumulada, bieDepreciacionAnioAnterior, " &
            "bieDepreciacionPeriodo, bieValorLibros"

        Public Property Id As Long
        Public Property IdCat As Long
        Public Property IdMarca As Long
        Public Property IdEstado As Long
        Public Property IdObser As Long
        Public Property Observaciones As String
        Public Property BienDesc As String
        Public Property Modelo As String
        Public Property NumSerie As String
        Public Property Color As String
        Public Property Material As String
        Public Property Clave As String
        Public Property CBGobierno As String
        Public Property CBDependencia As String
        Public Property FechaIngreso As Date
        Public Property Disponible As Boolean
        Public Property Activo As Boolean
        Public Property Impreso As Boolean
        ''' <summary>The employee the asset is assigned to (0: none).</summary>
        Public Property Ubicacion As Long
        Public Property Costo As Double
        Public Property NoCompañia As Long
        ''' <summary>The location (tblUbicacion) of the asset.</summary>
        Public Property Ubicacion1 As Long
        Public Property Piso As String
        Public Property CodigoEntidad As String
        Public Property CentroCostos As String
        Public Property NoDeActivo As String
        Public Property InventarioAnt As String
        Public Property StatusActivo As Long
        Public Property ActivoPadre As String
        Public Property NoFactura As String
        Public Property NoProveedor As String
        Public Property ConvenioAdquisicion As String
        Public Property FechaAdquisicion As Date
        Public Property FechaInicioDepreciacion As Date
        Public Property TipoDepreciacion As Long
        Public Property PorcDepreciacion As Double
        Public Property MesesVidaUtilTotal As Long
        Public Property MesesAcumulados As Long
        Public Property VidaMesesPorAmortizar As Long
        Public Property CodigoDistribucionContable As String
        Public Property DepreciacionAcumulada As Double
        Public Property DepreciacionAñoAnterior As Double
        Public Property DepreciacionPeriodo As Double
        Public Property ValorLibros As Double
        ' Set by the asset form alongside the fields above and holding the same values (category,
        ' description, brand, model, serial, state, employee, RFID key): nothing of their own is stored.
        Public Property CEqFamilia As Long
        Public Property Descripcion As String
        Public Property Marca As Long
        Public Property Modelo1 As String
        Public Property NoSerie As String
        Public Property EstadoConserv As Long
        Public Property NoEmpleado As Long
        Public Property InventarioTAG As String

        ''' <summary>
        ''' Each cBien creates its own category, state and brand objects; pcfBuscar sets only their
        ''' Id and Descripcion from the joined columns.
        ''' </summary>
        Public ReadOnly Property ObjCategoBien As New cCategoBienes
        Public ReadOnly Property ObjEstadoBien As New cEstadoBien
        Public ReadOnly Property ObjMarca As New cMarca

        ''' <summary>Assets with their category, brand, current state and observation; plngId picks one.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' b.* already holds bieUbicacion; it is returned a second time as
            ' bieIdEmpleadoAsignado. All joins are LEFT, so an asset with no category, brand,
            ' state or observation still appears, with those columns null. Rows are sorted by
            ' description, and a nonzero plngId filters on bieIdBien.
            Return fAbrirRS("SELECT b.*, b.bieUbicacion AS bieIdEmpleadoAsignado, c.catIdCat, c.catCatDesc, m.idMarca AS marIdMarca, m.NombreMarca AS marDescMarca, " &
                            "e.estIdEstado, e.estDescEstado, o.obsIdObser, o.obsDetalleObs FROM Bienes b " &
                            "LEFT JOIN CategoBienes c ON c.catIdCat = b.bieIdCat LEFT JOIN tblMarca m ON m.idMarca = b.bieIdMarca " &
                            "LEFT JOIN EstadoBien e ON e.estIdEstado = b.bieIdEstado LEFT JOIN Observaciones o ON o.obsIdObser = b.bieIdObser " &
                            "ORDER BY b.bieBienDesc", IIf(plngId = 0, "", "bieIdBien = " & plngId))
        End Function

        ''' <summary>Fills this object from the asset whose Id it holds; Id becomes 0 when there is none.</summary>
        Public Sub pcfBuscar()
            Dim rs As ADODB.Recordset = pcfBuscarRS(Id)
            ' An Id of 0 would match every asset, so it counts as not found. Either way Id becomes
            ' 0 and the other properties keep their previous values.
            If Not fHayFila(rs) OrElse Id = 0 Then
                Id = 0
                Exit Sub
            End If
            IdCat = Val(fCampo(rs, "bieIdCat")) : IdMarca = Val(fCampo(rs, "bieIdMarca")) : IdEstado = Val(fCampo(rs, "bieIdEstado"))
            ' IdObser is taken from the joined Observaciones row, not from bieIdObser, so it
            ' follows an observation row that actually exists.
            IdObser = Val(fCampo(rs, "obsIdObser")) : Observaciones = fCampo(rs, "obsDetalleObs")
            BienDesc = fCampo(rs, "bieBienDesc") : Modelo = fCampo(rs, "bieModelo") : NumSerie = fCampo(rs, "bieNumSerie")
            Color = fCampo(rs, "bieColor") : Material = fCampo(rs, "bieMaterial") : Clave = fCampo(rs, "bieClave")
            CBGobierno = fCampo(rs, "bieCBGobierno") : CBDependencia = fCampo(rs, "bieCBDependencia") : FechaIngreso = fCampo(rs, "bieFechaIngreso")
            ' A flag that comes back as Nothing is read as False.
            Disponible = CBool(If(fCampo(rs, "bieDisponible"), False)) : Activo = CBool(If(fCampo(rs, "bieActivo"), False))
            Impreso = CBool(If(fCampo(rs, "bieImpreso"), False)) : Ubicacion = Val(fCampo(rs, "bieUbicacion"))
            Costo = Val(fCampo(rs, "bieCosto")) : NoCompañia = Val(fCampo(rs, "bieNoCompania")) : Ubicacion1 = Val(fCampo(rs, "bieIdUbicacion"))
            Piso = fCampo(rs, "biePiso") : CodigoEntidad = fCampo(rs, "bieCodigoEntidad") : CentroCostos = fCampo(rs, "bieCentroCostos")
            NoDeActivo = fCampo(rs, "bieNoActivo") : InventarioAnt = fCampo(rs, "bieInventarioAnt") : StatusActivo = Val(fCampo(rs, "bieStatusActivo"))
            ActivoPadre = fCampo(rs, "bieActivoPadre") : NoFactura = fCampo(rs, "bieNoFactura") : NoProveedor = fCampo(rs, "bieNoProveedor")
            ConvenioAdquisicion = fCampo(rs, "bieConvenioAdquisicion")
            ' When fCampo returns Nothing for the acquisition or depreciation start date, today's
            ' date is used, so saving the asset afterwards writes today into those columns.
            FechaAdquisicion = If(fCampo(rs, "bieFechaAdquisicion"), Today) : FechaInicioDepreciacion = If(fCampo(rs, "bieFechaInicioDepreciacion"), Today)
            TipoDepreciacion = Val(fCampo(rs, "bieTipoDepreciacion")) : PorcDepreciacion = Val(fCampo(rs, "biePorcDepreciacion"))
            MesesVidaUtilTotal = Val(fCampo(rs, "bieMesesVidaUtilTotal")) : MesesAcumulados = Val(fCampo(rs, "bieMesesAcumulados"))
            VidaMesesPorAmortizar = Val(fCampo(rs, "bieVidaMesesPorAmortizar")) : CodigoDistribucionContable = fCampo(rs, "bieCodigoDistribucionContable")
            DepreciacionAcumulada = Val(fCampo(rs, "bieDepreciacionAcumulada")) : DepreciacionAñoAnterior = Val(fCampo(rs, "bieDepreciacionAnioAnterior"))
            DepreciacionPeriodo = Val(fCampo(rs, "bieDepreciacionPeriodo")) : ValorLibros = Val(fCampo(rs, "bieValorLibros"))
            ' The helper objects take their descriptions from the joins, so showing the names
            ' needs no separate lookup.
            ObjCategoBien.Id = IdCat : ObjCategoBien.Descripcion = fCampo(rs, "catCatDesc")
            ObjEstadoBien.Id = IdEstado : ObjEstadoBien.Descripcion = fCampo(rs, "estDescEstado")
            ObjMarca.Id = IdMarca : ObjMarca.Descripcion = fCampo(rs, "marDescMarca")
        End Sub

        Private Function lfValores() As Object()
            Return New Object() {IdCat, IdMarca, IdEstado, IdObser, BienDesc, Modelo, NumSerie, Color, Material, Clave, CBGobierno, CBDependencia,
                FechaIngreso, Disponible, Activo, Impreso, Ubicacion, Costo, NoCompañia, Ubicacion1, Piso, CodigoEntidad, CentroCostos, NoDeActivo,
                InventarioAnt, StatusActivo, ActivoPadre, NoFactura, NoProveedor, ConvenioAdquisicion, FechaAdquisicion, FechaInicioDepreciacion,
                TipoDepreciacion, PorcDepreciacion, MesesVidaUtilTotal, MesesAcumulados, VidaMesesPorAmortizar, CodigoDistribucionContable,
                DepreciacionAcumulada, DepreciacionAñoAnterior, DepreciacionPeriodo, ValorLibros}
        End Function

        Private Shared Function lfParametros(ByVal pintCuantos As Integer) As String
            Dim s As String = "@p0"
            For i As Integer = 1 To pintCuantos - 1
                s &= ", @p" & i
            Next
            Return s
        End Function

        ''' <summary>The asset's observation text is kept in Observaciones; IdObser points at it.</summary>
        Private Sub lfGuardarObservacion()
            ' Runs before any insert or update of the asset, so a newly created observation id is
            ' already in IdObser when lfValores is read. An existing row is overwritten even with
            ' empty text, and no new row is made for empty text.
            If IdObser <> 0 Then
                fEjecutar("UPDATE Observaciones SET obsDetalleObs = @p0 WHERE obsIdObser = @p1", Observaciones, IdObser)
            ElseIf Observaciones <> "" Then
                IdObser = fInsertar("INSERT INTO Observaciones (obsDetalleObs) OUTPUT inserted.obsIdObser VALUES (@p0)", Observaciones)
            End If
        End Sub

        ''' <summary>
        ''' Adds pintCantidad assets (at least one) with these data; with more than one, the RFID keys
        ''' are taken in order from pcolClaves. Returns the last new id plus one, which the asset form
        ''' expects (it takes the return minus one as the last asset added); 0 when nothing was saved.
        ''' </summary>
        Public Function pcfGuardar(ByVal pintCantidad As Integer, ByVal pcolClaves As Collection) As Long
            Dim lngId As Long
            lfGuardarObservacion()
            ' A count of 0 or less still adds one asset. Keys are taken from pcolClaves only when
            ' more than one asset is added; with one, Clave keeps its current value.
            For i As Integer = 1 To Math.Max(pintCantidad, 1)
                ' Collection is 1-based, so item i pairs the i-th asset with the i-th key;
                ' pcolClaves needs at least pintCantidad items.
                If pintCantidad > 1 Then Clave = pcolClaves(i)
                ' Every copy is inserted with the same values apart from Clave, and each insert
                ' returns its new bieIdBien through OUTPUT.
                lngId = fInsertar("INSERT INTO Bienes (" & cstCampos & ") OUTPUT inserted.bieIdBien VALUES (" & lfParametros(42) & ")", lfValores())
                ' When an insert fails, the earlier copies stay saved and Id is left unchanged.
                If lngId = 0 Then Return 0
            Next
            Id = lngId
            ' Example: three copies that get ids 40, 41 and 42 leave Id at 42 and return 43.
            Return lngId + 1
        End Function

        Public Sub pcfModificar()
            ' Splitting the constant gives the 42 names. The loop builds "bieIdCat = @p0,
            ' bieIdMarca = @p1, ..." up to "bieValorLibros = @p41", and the WHERE uses @p42, which
            ' is the Id appended after lfValores.
            Dim campos() As String = Split(cstCampos, ", ")
            Dim sql As String = "UPDATE Bienes SET "
            ' The observation is saved before the values are read, so a new IdObser is written
            ' into bieIdObser.
            lfGuardarObservacion()
            For i As Integer = 0 To campos.Length - 1
                sql &= IIf(i = 0, "", ", ") & campos(i) & " = @p" & i
            Next
            Dim valores As New List(Of Object)(lfValores())
            valores.Add(Id)
            fEjecutar(sql & " WHERE bieIdBien = @p" & campos.Length, valores.ToArray())
        End Sub

        Public Sub pcfEliminar()
            ' Removes only the Bienes row; the observation row that IdObser points to is not
            ' touched here.
            fEjecutar("DELETE FROM Bienes WHERE bieIdBien = @p0", Id)
        End Sub

        ''' <summary>Deletes every asset whose id is in pcolIds.</summary>
        Public Sub pcfEliminarCol(ByVal pcolIds As Collection)
            ' Each id is deleted in its own statement, in collection order; an empty collection
            ' does nothing.
            For Each lngId As Object In pcolIds
                fEjecutar("DELETE FROM Bienes WHERE bieIdBien = @p0", lngId)
            Next
        End Sub

        ''' <summary>Stores the state, availability, activity and assigned employee of each cBien in pcolBienes.</summary>
        Public Sub pcfModificar_Estado_Disp_y_Activo_Bienes_Col(ByVal pcolBienes As Collection)
            ' Writes only these four columns, with one UPDATE per asset keyed by its Id; here
            ' Ubicacion is the assigned employee. Every item must be a cBien.
            For Each o As cBien In pcolBienes
                fEjecutar("UPDATE Bienes SET bieIdEstado = @p0, bieDisponible = @p1, bieActivo = @p2, bieUbicacion = @p3 WHERE bieIdBien = @p4",
                          o.IdEstado, o.Disponible, o.Activo, o.Ubicacion, o.Id)
            Next
        End Sub
    End Class
End Namespace
