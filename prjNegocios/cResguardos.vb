Namespace prjNegocios
    ''' <summary>A custody receipt (resguardo): the assets handed to one employee.</summary>
    Public Class cResguardos
        Public Property Id As Long
        Public Property IdFuncionario As Long
        Public Property Descripcion As String
        ''' <summary>0 active, 1 to receive (cancelled), 2 received, 3 cancelled, 4 to receive.</summary>
        Public Property Estado As Long
        Public Property FechaEnt As Date
        Public Property FechaRec As Date
        Public Property IdUsuarioRec As Long
        Public Property Impreso As Boolean

        ''' <summary>
        ''' Shared by pcfBuscarRS and pcfBuscar_X_IdFuncionarioRS, which add only their own filter;
        ''' the ORDER BY puts the newest receipt first.
        ''' </summary>
        Private Const cstSelect As String = "SELECT r.*, f.funNombre, f.funApePat, f.funApeMat, f.funIdDepto FROM Resguardos r " &
            "LEFT JOIN Funcionarios f ON f.funIdFuncionario = r.resIdFuncionario ORDER BY r.resIdResguardo DESC"

        ''' <summary>
        ''' Receipts, newest first, with their employee's name; plngId picks one, and
        ''' pblnDelFuncionario keeps only those of IdFuncionario.
        ''' </summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0, Optional ByVal pblnDelFuncionario As Boolean = False) As ADODB.Recordset
            Dim strFiltro As String = ""
            ' With plngId 12, pblnDelFuncionario True and IdFuncionario 4 the filter is
            ' "resIdResguardo = 12 AND resIdFuncionario = 4"; with plngId 0 it is just
            ' "resIdFuncionario = 4".
            If plngId <> 0 Then strFiltro = "resIdResguardo = " & plngId
            ' This reads the IdFuncionario property, so it must be set before the call when the
            ' flag is True.
            If pblnDelFuncionario Then strFiltro &= IIf(strFiltro = "", "", " AND ") & "resIdFuncionario = " & IdFuncionario
            Return fAbrirRS(cstSelect, strFiltro)
        End Function

        ''' <summary>The employee's active receipts (Estado 0), newest first.</summary>
        Public Function pcfBuscar_X_IdFuncionarioRS(ByVal plngIdFuncionario As Long) As ADODB.Recordset
            ' The employee comes from the argument, not from the IdFuncionario property.
            Return fAbrirRS(cstSelect, "resIdFuncionario = " & plngIdFuncionario & " AND resEstado = 0")
        End Function

        ''' <summary>Every receipt line with its receipt, employee, area and asset data, for the Excel export.</summary>
        Public Function pcfBuscarParaExportarRS() As ADODB.Recordset
            ' The LEFT JOINs give one row per receipt line: a receipt with 3 lines gives 3 rows,
            ' and one with no lines gives a single row with empty asset columns. The area comes
            ' through the employee's department.
            Return fAbrirRS("SELECT r.resIdResguardo, r.resDescripcion, r.resEstado, r.resFechaEnt, r.resImpreso, f.funNombre, f.funApePat, f.funApeMat, " &
                            "d.depIdArea AS areIdArea, b.bieBienDesc, b.bieModelo, b.bieNumSerie, b.bieClave, b.bieColor, b.bieMaterial, b.bieFechaIngreso, " &
                            "c.catCatDesc, m.NombreMarca AS marDescMarca, e.estDescEstado, ee.estDescEstado AS estDescEstado_Ent, o.obsDetalleObs " &
                            "FROM Resguardos r LEFT JOIN Funcionarios f ON f.funIdFuncionario = r.resIdFuncionario " &
                            "LEFT JOIN Departamentos d ON d.depIdDepto = f.funIdDepto " &
                            "LEFT JOIN ResguardosDetalle t ON t.dtrIdResguardo = r.resIdResguardo LEFT JOIN Bienes b ON b.bieIdBien = t.dtrIdBien " &
                            "LEFT JOIN CategoBienes c ON c.catIdCat = b.bieIdCat LEFT JOIN tblMarca m ON m.idMarca = b.bieIdMarca " &
                            "LEFT JOIN EstadoBien e ON e.estIdEstado = b.bieIdEstado LEFT JOIN EstadoBien ee ON ee.estIdEstado = t.dtrIdEstadoEnt " &
                            "LEFT JOIN Observaciones o ON o.obsIdObser = b.bieIdObser ORDER BY r.resIdResguardo, b.bieBienDesc")
        End Function

        Public Sub pcfBuscar()
            Dim rs As ADODB.Recordset = pcfBuscarRS(Id)
            ' No row or Id 0 leaves Id at 0 and the other fields unchanged.
            If Id = 0 OrElse Not fHayFila(rs) Then
                Id = 0
                Exit Sub
            End If
            IdFuncionario = Val(fCampo(rs, "resIdFuncionario"))
            Descripcion = fCampo(rs, "resDescripcion")
            Estado = Val(fCampo(rs, "resEstado"))
            FechaEnt = fCampo(rs, "resFechaEnt")
            FechaRec = fCampo(rs, "resFechaRec")
            IdUsuarioRec = Val(fCampo(rs, "resIdUsuarioRec"))
            Impreso = CBool(If(fCampo(rs, "resImpreso"), False))
        End Sub

        Public Function pcfGuardar() As Long
            ' Seven values fill @p0 to @p6 in column order; Id takes the returned key.
            Id = fInsertar("INSERT INTO Resguardos (resIdFuncionario, resDescripcion, resEstado, resFechaEnt, resFechaRec, resIdUsuarioRec, resImpreso) " &
                           "OUTPUT inserted.resIdResguardo VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                           IdFuncionario, Descripcion, Estado, FechaEnt, FechaRec, IdUsuarioRec, Impreso)
            Return Id
        End Function

        Public Sub pcfModificar()
            ' Id is the eighth value and fills @p7, the key in the WHERE clause.
            fEjecutar("UPDATE Resguardos SET resIdFuncionario = @p0, resDescripcion = @p1, resEstado = @p2, resFechaEnt = @p3, resFechaRec = @p4, " &
                      "resIdUsuarioRec = @p5, resImpreso = @p6 WHERE resIdResguardo = @p7",
                      IdFuncionario, Descripcion, Estado, FechaEnt, FechaRec, IdUsuarioRec, Impreso, Id)
        End Sub

        Public Sub pcfEliminar()
            ' Touches Resguardos only; lines in ResguardosDetalle are removed by
            ' cResguardosDetalle.pcfEliminar with IdResguardo set.
            fEjecutar("DELETE FROM Resguardos WHERE resIdResguardo = @p0", Id)
        End Sub
    End Class

    ''' <summary>One asset of a custody receipt.</summary>
    Public Class cResguardosDetalle
        Public Property Id As Long
        Public Property IdResguardo As Long
        Public Property IdBien As Long
        Public Property IdEstadoEnt As Long
        Public Property IdEstadoRec As Long
        Public Property Alterado As Boolean
        Public Property PorAsignar As Boolean

        ''' <summary>
        ''' The entry state's description appears under two names, estDescEstado_Ent and
        ''' [EstadoBien_Ent.estDescEstado], beside the asset's current state from e.
        ''' </summary>
        Private Const cstSelect As String = "SELECT t.*, r.resIdFuncionario, r.resDescripcion, f.funIdFuncionario, f.funNombre, f.funApePat, f.funApeMat, " &
            "b.bieIdBien, b.bieBienDesc, b.bieModelo, b.bieNumSerie, b.bieClave, b.bieColor, b.bieMaterial, b.bieCBGobierno, b.bieCBDependencia, " &
            "b.bieDisponible, b.bieIdEstado, c.catIdCat, c.catCatDesc, m.idMarca AS marIdMarca, m.NombreMarca AS marDescMarca, e.estIdEstado, e.estDescEstado, " &
            "ee.estDescEstado AS estDescEstado_Ent, ee.estIdEstado AS [EstadoBien_Ent.estIdEstado], ee.estDescEstado AS [EstadoBien_Ent.estDescEstado], " &
            "o.obsIdObser, o.obsDetalleObs FROM ResguardosDetalle t LEFT JOIN Resguardos r ON r.resIdResguardo = t.dtrIdResguardo " &
            "LEFT JOIN Funcionarios f ON f.funIdFuncionario = r.resIdFuncionario LEFT JOIN Bienes b ON b.bieIdBien = t.dtrIdBien " &
            "LEFT JOIN CategoBienes c ON c.catIdCat = b.bieIdCat LEFT JOIN tblMarca m ON m.idMarca = b.bieIdMarca " &
            "LEFT JOIN EstadoBien e ON e.estIdEstado = b.bieIdEstado LEFT JOIN EstadoBien ee ON ee.estIdEstado = t.dtrIdEstadoEnt " &
            "LEFT JOIN Observaciones o ON o.obsIdObser = b.bieIdObser ORDER BY t.dtrIdDetResguardo"

        ''' <summary>Receipt lines with their asset data; plngId picks a line, IdResguardo keeps one receipt's lines.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Dim strFiltro As String = ""
            ' With plngId 5 and IdResguardo 9 the filter is "dtrIdDetResguardo = 5 AND
            ' dtrIdResguardo = 9", so a line of another receipt is not found while IdResguardo is
            ' set.
            If plngId <> 0 Then strFiltro = "dtrIdDetResguardo = " & plngId
            If IdResguardo <> 0 Then strFiltro &= IIf(strFiltro = "", "", " AND ") & "dtrIdResguardo = " & IdResguardo
            Return fAbrirRS(cstSelect, strFiltro)
        End Function

        ''' <summary>The receipt lines that hold the asset, with the receipt's employee.</summary>
        Public Function pcfBuscar_IdBienRS(ByVal plngIdBien As Long) As ADODB.Recordset
            ' IdResguardo is not applied here, so lines of every receipt that hold the asset come
            ' back.
            Return fAbrirRS(cstSelect, "dtrIdBien = " & plngIdBien)
        End Function

        ''' <summary>Adds every cResguardosDetalle of pcolDetalle; returns the last new id (0 when one failed).</summary>
        Public Function pcfGuardar(ByVal pcolDetalle As Collection) As Long
            Dim lngId As Long
            ' Values come from each element of pcolDetalle, not from this object's properties.
            For Each o As cResguardosDetalle In pcolDetalle
                lngId = fInsertar("INSERT INTO ResguardosDetalle (dtrIdResguardo, dtrIdBien, dtrIdEstadoEnt, dtrIdEstadoRec, dtrAlterado, dtrPorAsignar) " &
                                  "OUTPUT inserted.dtrIdDetResguardo VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                                  o.IdResguardo, o.IdBien, o.IdEstadoEnt, o.IdEstadoRec, o.Alterado, o.PorAsignar)
                ' Stops at the first 0 key; rows already inserted in earlier passes are not
                ' removed here.
                If lngId = 0 Then Return 0
            Next
            ' An empty collection also returns 0, since lngId starts at 0.
            Return lngId
        End Function

        ''' <summary>With IdResguardo set, deletes all that receipt's lines; otherwise the line Id.</summary>
        Public Sub pcfEliminar()
            ' IdResguardo takes precedence: when it is set, Id is ignored and every line of that
            ' receipt is deleted.
            If IdResguardo <> 0 Then
                fEjecutar("DELETE FROM ResguardosDetalle WHERE dtrIdResguardo = @p0", IdResguardo)
            Else
                fEjecutar("DELETE FROM ResguardosDetalle WHERE dtrIdDetResguardo = @p0", Id)
            End If
        End Sub
    End Class
End Namespace
