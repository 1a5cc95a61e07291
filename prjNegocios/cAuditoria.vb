Namespace prjNegocios
    ''' <summary>An audit of a custody receipt: programmed, reception, or hand-over (Tipo 0, 1, 2).</summary>
    Public Class cAuditoria
        Public Property Id As Long
        Public Property IdResguardo As Long
        Public Property IdObser As Long
        Public Property Observacion As String
        Public Property FechaAud As Date
        Public Property FechaProg As Date
        Public Property IdFun As Long
        Public Property IdFunRecibe As Long
        Public Property IdFunSolventa As Long
        Public Property Tipo As Long
        Public Property Estado As Long
        Public Property DeSistema As Long
        Public Property Recurrente As Boolean
        Public Property RealizadaMovil As Boolean

        ''' <summary>Audits with their receipt and the receipt owner's name, department and area; plngId picks one.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' Returns all columns of Auditorias plus the observation text, the receipt's
            ' description and state, and the owner's name, department and area. Every join is
            ' LEFT, so an audit with a missing observation, receipt, owner, department or area
            ' still appears, with those columns null. The area columns are renamed areIdArea and
            ' areDesc. Rows are ordered by programmed date, then by audit id. The second argument
            ' is the filter handed to fAbrirRS: empty for all audits, otherwise a match on
            ' audIdAuditoria.
            Return fAbrirRS("SELECT a.*, o.obsDetalleObs, r.resDescripcion, r.resEstado, f.funIdFuncionario, f.funNombre, f.funApePat, f.funApeMat, " &
                            "d.depIdDepto, d.depDescDepto, ar.idArea AS areIdArea, ar.NombreArea AS areDesc FROM Auditorias a " &
                            "LEFT JOIN Observaciones o ON o.obsIdObser = a.audIdObser LEFT JOIN Resguardos r ON r.resIdResguardo = a.audIdResguardo " &
                            "LEFT JOIN Funcionarios f ON f.funIdFuncionario = r.resIdFuncionario LEFT JOIN Departamentos d ON d.depIdDepto = f.funIdDepto " &
                            "LEFT JOIN tblArea ar ON ar.idArea = d.depIdArea ORDER BY a.audFechaProg, a.audIdAuditoria",
                            IIf(plngId = 0, "", "audIdAuditoria = " & plngId))
        End Function

        ''' <summary>The audits programmed from the day of pdteInicio through the day of pdteFin.</summary>
        Public Function pcfBuscarXFechasRS(ByVal pdteInicio As Date, ByVal pdteFin As Date) As ADODB.Recordset
            ' Works on the full list and narrows it with an ADO Filter instead of running a new
            ' query, so the ordering of pcfBuscarRS is kept.
            Dim rs As ADODB.Recordset = pcfBuscarRS()
            If rs IsNot Nothing Then
                ' Both bounds drop the time of day. The end is moved to the next midnight and
                ' compared with a strict less-than, so the whole end day counts. For example, a
                ' start taken mid-afternoon and an end two days later give three complete days.
                ' Dates are written month first with the invariant culture, because the #...#
                ' literal in the filter is read month first.
                rs.Filter = "audFechaProg >= #" & pdteInicio.Date.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# AND audFechaProg < #" &
                            pdteFin.Date.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#"
            End If
            ' When pcfBuscarRS gives Nothing, Nothing is returned.
            Return rs
        End Function

        Public Sub pcfBuscar()
            Dim rs As ADODB.Recordset = pcfBuscarRS(Id)
            ' An Id of 0 would make pcfBuscarRS return every audit, so it is treated like a
            ' missing row. In both cases Id is reset to 0, which is how callers tell that nothing
            ' was loaded, and the other properties keep their earlier values.
            If Id = 0 OrElse Not fHayFila(rs) Then
                Id = 0
                Exit Sub
            End If
            ' Val turns an empty numeric field into 0. Observacion comes from the joined
            ' Observaciones row, not from Auditorias.
            IdResguardo = Val(fCampo(rs, "audIdResguardo")) : IdObser = Val(fCampo(rs, "audIdObser")) : Observacion = fCampo(rs, "obsDetalleObs")
            FechaAud = fCampo(rs, "audFechaAud") : FechaProg = fCampo(rs, "audFechaProg")
            IdFun = Val(fCampo(rs, "audIdFun")) : IdFunRecibe = Val(fCampo(rs, "audIdFunRecibe")) : IdFunSolventa = Val(fCampo(rs, "audIdFunSolventa"))
            Tipo = Val(fCampo(rs, "audTipo")) : Estado = Val(fCampo(rs, "audEstado")) : DeSistema = Val(fCampo(rs, "audDeSistema"))
            ' If(..., False) turns a field that comes back as Nothing into False before CBool.
            Recurrente = CBool(If(fCampo(rs, "audRecurrente"), False)) : RealizadaMovil = CBool(If(fCampo(rs, "audRealizadaMovil"), False))
        End Sub

        ''' <summary>Stores the audit (a new one when Id is 0, else the one with that Id) and its observation; returns its id.</summary>
        Public Function pcfGuardar() As Long
            ' An existing observation row is always overwritten, even with empty text. A new row
            ' is made only when there is none yet and the text is not empty; otherwise IdObser
            ' stays 0. This runs first so that the new IdObser goes into the audit row below.
            If IdObser <> 0 Then
                fEjecutar("UPDATE Observaciones SET obsDetalleObs = @p0 WHERE obsIdObser = @p1", Observacion, IdObser)
            ElseIf Observacion <> "" Then
                IdObser = fInsertar("INSERT INTO Observaciones (obsDetalleObs) OUTPUT inserted.obsIdObser VALUES (@p0)", Observacion)
            End If
            ' One array serves both statements. Positions 0 to 11 match the columns, and Id sits
            ' last as @p12, which only the UPDATE's WHERE references.
            Dim valores() As Object = {IdResguardo, IdObser, FechaAud, FechaProg, IdFun, IdFunRecibe, IdFunSolventa, Tipo, Estado, DeSistema, Recurrente, RealizadaMovil, Id}
            ' Id 0 means a new audit. The INSERT's OUTPUT clause returns the generated
            ' audIdAuditoria, which is kept in Id so that a later call updates instead of
            ' inserting again.
            If Id = 0 Then
                Id = fInsertar("INSERT INTO Auditorias (audIdResguardo, audIdObser, audFechaAud, audFechaProg, audIdFun, audIdFunRecibe, audIdFunSolventa, " &
                               "audTipo, audEstado, audDeSistema, audRecurrente, audRealizadaMovil) OUTPUT inserted.audIdAuditoria " &
                               "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)", valores)
            Else
                fEjecutar("UPDATE Auditorias SET audIdResguardo = @p0, audIdObser = @p1, audFechaAud = @p2, audFechaProg = @p3, audIdFun = @p4, " &
                          "audIdFunRecibe = @p5, audIdFunSolventa = @p6, audTipo = @p7, audEstado = @p8, audDeSistema = @p9, audRecurrente = @p10, " &
                          "audRealizadaMovil = @p11 WHERE audIdAuditoria = @p12", valores)
            End If
            Return Id
        End Function
    End Class

    ''' <summary>One asset line of an audit, kept with the values shown when the audit was solved.</summary>
    Public Class cAuditoriaDetalle
        Public Property Id As Long
        Public Property IdAuditoria As Long
        Public Property IdBien As Long
        Public Property IdDetResguardo As Long
        Public Property Asignado As Long
        Public Property Observacion As String
        Public Property Solucion As String
        ''' <summary>
        ''' pcfGuardar saves most of the n properties as plain AuditoriasDetalle columns
        ''' (dtanCategoria, dtanMarca and so on) rather than looking them up through joins, so a
        ''' line keeps the text it had when saved. nIdBien and nSolucion are not written by it.
        ''' </summary>
        Public Property nIdCategoria As Long
        Public Property nCategoria As String
        Public Property nIdBien As Long
        Public Property nDescripcion As String
        Public Property nIdMarca As Long
        Public Property nMarca As String
        Public Property nModelo As String
        Public Property nClaveRFID As String
        Public Property nIdEstadoEntrega As Long
        Public Property nEstadoEntrega As String
        Public Property nIdEstadoActual As Long
        Public Property nEstadoActual As String
        Public Property nIdEstado As Long
        Public Property nEstado As String
        Public Property nSeleccion As String
        Public Property nSolucionado As String
        Public Property nIdDetalleResguardo As Long
        Public Property nSolucion As String
        Public Property nColor As Long

        ''' <summary>Audit lines; plngId picks a line, IdAuditoria keeps one audit's lines.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Dim strFiltro As String = ""
            If plngId <> 0 Then strFiltro = "dtanIdDetalle = " & plngId
            ' Filters combine with AND. For example, plngId 5 with IdAuditoria 9 gives
            ' "dtanIdDetalle = 5 AND dtanIdAuditoria = 9". With both at 0 the filter is empty and
            ' every line comes back, in dtanIdDetalle order.
            If IdAuditoria <> 0 Then strFiltro &= IIf(strFiltro = "", "", " AND ") & "dtanIdAuditoria = " & IdAuditoria
            Return fAbrirRS("SELECT * FROM AuditoriasDetalle ORDER BY dtanIdDetalle", strFiltro)
        End Function

        ''' <summary>Adds every cAuditoriaDetalle of pcolDetalle; returns the last new id (0 when one failed).</summary>
        Public Function pcfGuardar(ByVal pcolDetalle As Collection) As Long
            ' Stays 0 for an empty collection, so inserting nothing also returns 0.
            Dim lngId As Long
            ' Each item must be a cAuditoriaDetalle; the typed For Each cast fails on anything
            ' else.
            For Each o As cAuditoriaDetalle In pcolDetalle
                ' Parameters follow the column list one to one, from @p0 (the audit id) to @p22
                ' (the color). The OUTPUT clause hands back the new dtanIdDetalle.
                lngId = fInsertar("INSERT INTO AuditoriasDetalle (dtanIdAuditoria, dtanIdBien, dtanIdDetResguardo, dtanAsignado, dtanObservacion, dtanSolucion, " &
                                  "dtanIdCategoria, dtanCategoria, dtanDescripcion, dtanIdMarca, dtanMarca, dtanModelo, dtanClaveRFID, dtanIdEstadoEntrega, " &
                                  "dtanEstadoEntrega, dtanIdEstadoActual, dtanEstadoActual, dtanIdEstado, dtanEstado, dtanSeleccion, dtanSolucionado, " &
                                  "dtanIdDetalleResguardo, dtanColor) OUTPUT inserted.dtanIdDetalle VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, " &
                                  "@p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22)",
                                  o.IdAuditoria, o.IdBien, o.IdDetResguardo, o.Asignado, o.Observacion, o.Solucion, o.nIdCategoria, o.nCategoria,
                                  o.nDescripcion, o.nIdMarca, o.nMarca, o.nModelo, o.nClaveRFID, o.nIdEstadoEntrega, o.nEstadoEntrega, o.nIdEstadoActual,
                                  o.nEstadoActual, o.nIdEstado, o.nEstado, o.nSeleccion, o.nSolucionado, o.nIdDetalleResguardo, o.nColor)
                ' Stops at the first failure; lines inserted before it are not removed here.
                If lngId = 0 Then Return 0
            Next
            Return lngId
        End Function
    End Class

    ''' <summary>An acta: hand-over (Tipo 0) or missing assets (Tipo 1), filled into a Word template.</summary>
    Public Class cActas
        Public Property IdActa As Long
        Public Property IdAuditoria As Long
        Public Property IdResguardo As Long
        Public Property IdFunc As Long
        Public Property IdFuncRecibe As Long
        Public Property IdFuncTestigo1 As Long
        Public Property IdFuncTestigo2 As Long
        ''' <summary>
        ''' Cargo1 to Cargo4, Declaracion1 to Declaracion3 and the two hours go straight into the
        ''' actCargo, actDeclaracion and actHora columns with the same numbers.
        ''' </summary>
        Public Property Cargo1 As String
        Public Property Cargo2 As String
        Public Property Cargo3 As String
        Public Property Cargo4 As String
        Public Property Declaracion1 As String
        Public Property Declaracion2 As String
        Public Property Declaracion3 As String
        Public Property Fecha As Date
        Public Property Hora1 As Date
        Public Property Hora2 As Date
        Public Property Folio As String
        Public Property Tipo As Long

        ''' <summary>Actas with their receipt and the names of the four people; plngId picks one, IdFunc keeps one holder's.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Dim strFiltro As String = ""
            If plngId <> 0 Then strFiltro = "actidActa = " & plngId
            ' Uses the same AND combination as cAuditoriaDetalle: plngId picks the acta and a
            ' nonzero IdFunc adds actIdFunc. With both at 0, all actas come back in actidActa
            ' order. The four Funcionarios joins are LEFT, so a missing receiver or witness leaves
            ' its renamed name columns null.
            If IdFunc <> 0 Then strFiltro &= IIf(strFiltro = "", "", " AND ") & "actIdFunc = " & IdFunc
            Return fAbrirRS("SELECT a.*, r.resDescripcion, f.funNombre, f.funApePat, f.funApeMat, " &
                            "f2.funNombre AS funNombreRecibe, f2.funApePat AS funApePatRecibe, f2.funApeMat AS funApeMatRecibe, " &
                            "f3.funNombre AS funNombreTestigo1, f3.funApePat AS funApePatTestigo1, f3.funApeMat AS funApeMatTestigo1, " &
                            "f4.funNombre AS funNombreTestigo2, f4.funApePat AS funApePatTestigo2, f4.funApeMat AS funApeMatTestigo2 FROM Actas a " &
                            "LEFT JOIN Resguardos r ON r.resIdResguardo = a.actIdResguardo LEFT JOIN Funcionarios f ON f.funIdFuncionario = a.actIdFunc " &
                            "LEFT JOIN Funcionarios f2 ON f2.funIdFuncionario = a.actIdFuncRecibe LEFT JOIN Funcionarios f3 ON f3.funIdFuncionario = a.actIdFuncTestigo1 " &
                            "LEFT JOIN Funcionarios f4 ON f4.funIdFuncionario = a.actIdFuncTestigo2 ORDER BY a.actidActa", strFiltro)
        End Function

        Private Function lfValores() As Object()
            Return New Object() {IdAuditoria, IdResguardo, IdFunc, IdFuncRecibe, IdFuncTestigo1, IdFuncTestigo2, Cargo1, Cargo2, Cargo3, Cargo4,
                                 Declaracion1, Declaracion2, Declaracion3, Fecha, Hora1, Hora2, Folio, Tipo, IdActa}
        End Function

        ''' <summary>
        ''' Always inserts, whatever IdActa holds, and replaces IdActa with the id returned by the
        ''' OUTPUT clause. Call pcfModificar to change an acta that is already saved.
        ''' </summary>
        Public Function pcfGuardar() As Long
            IdActa = fInsertar("INSERT INTO Actas (actIdAuditoria, actIdResguardo, actIdFunc, actIdFuncRecibe, actIdFuncTestigo1, actIdFuncTestigo2, " &
                               "actCargo1, actCargo2, actCargo3, actCargo4, actDeclaracion1, actDeclaracion2, actDeclaracion3, actFecha, actHora1, actHora2, " &
                               "actFolio, actTipo) OUTPUT inserted.actidActa VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, " &
                               "@p13, @p14, @p15, @p16, @p17)", lfValores())
            Return IdActa
        End Function

        ''' <summary>
        ''' Rewrites every column of the acta whose id is IdActa, so all properties must be filled
        ''' first, not only the changed ones.
        ''' </summary>
        Public Sub pcfModificar()
            fEjecutar("UPDATE Actas SET actIdAuditoria = @p0, actIdResguardo = @p1, actIdFunc = @p2, actIdFuncRecibe = @p3, actIdFuncTestigo1 = @p4, " &
                      "actIdFuncTestigo2 = @p5, actCargo1 = @p6, actCargo2 = @p7, actCargo3 = @p8, actCargo4 = @p9, actDeclaracion1 = @p10, " &
                      "actDeclaracion2 = @p11, actDeclaracion3 = @p12, actFecha = @p13, actHora1 = @p14, actHora2 = @p15, actFolio = @p16, " &
                      "actTipo = @p17 WHERE actidActa = @p18", lfValores())
        End Sub
    End Class
End Namespace
