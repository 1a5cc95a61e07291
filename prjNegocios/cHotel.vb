Namespace prjNegocios
    ''' <summary>An RFID reader reached over TCP; Activo marks the system's own reader.</summary>
    Public Class cLectores
        Public Property Id As Long
        Public Property Descripcion As String
        Public Property IP As String
        Public Property Puerto As Long
        Public Property Nivel As Long
        Public Property Activo As Boolean

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' With plngId 0 no lecId condition is passed, so every reader comes back, ordered by
            ' description.
            Return fAbrirRS("SELECT * FROM Lectores ORDER BY lecDescripcion", IIf(plngId = 0, "", "lecId = " & plngId))
        End Function

        Private Sub lfCargar(ByVal rs As ADODB.Recordset)
            ' With no row only Id becomes 0; the other properties keep what they held, so callers
            ' test Id to know whether a reader was found.
            If Not fHayFila(rs) Then
                Id = 0
                Exit Sub
            End If
            ' Val reads a number from the start of the text, so "8080" gives 8080, and a text that
            ' does not begin with a number gives 0.
            Id = fCampo(rs, "lecId") : Descripcion = fCampo(rs, "lecDescripcion") : IP = fCampo(rs, "lecIP") : Puerto = Val(fCampo(rs, "lecPuerto"))
            Nivel = Val(fCampo(rs, "lecNivel")) : Activo = CBool(If(fCampo(rs, "lecActivo"), False))
        End Sub

        Public Sub pcfBuscar()
            ' Id 0 means no reader is chosen, so no query runs and the properties stay as they
            ' are.
            If Id = 0 Then Exit Sub
            lfCargar(pcfBuscarRS(Id))
        End Sub

        ''' <summary>Fills this object from the system's reader (Activo); Id is 0 when there is none.</summary>
        Public Sub pcfBuscarDeSistema()
            ' lfCargar reads the recordset's current row; ordered by lecId, that is the active
            ' reader with the lowest key when several are marked active.
            lfCargar(fAbrirRS("SELECT * FROM Lectores ORDER BY lecId", "lecActivo = True"))
        End Sub

        Public Function pcfGuardar() As Long
            ' Id takes the new key, so a later pcfModificar or pcfEliminar on this object acts on
            ' the inserted row.
            Id = fInsertar("INSERT INTO Lectores (lecDescripcion, lecIP, lecPuerto, lecNivel, lecActivo) OUTPUT inserted.lecId VALUES (@p0, @p1, @p2, @p3, @p4)",
                           Descripcion, IP, Puerto, Nivel, Activo)
            Return Id
        End Function

        Public Sub pcfModificar()
            fEjecutar("UPDATE Lectores SET lecDescripcion = @p0, lecIP = @p1, lecPuerto = @p2, lecNivel = @p3, lecActivo = @p4 WHERE lecId = @p5",
                      Descripcion, IP, Puerto, Nivel, Activo, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM Lectores WHERE lecId = @p0", Id)
        End Sub
    End Class

    Public Class cHabitaciones
        Public Property Id As Long
        Public Property Habitacion As String
        Public Property IdLector As Long
        Public Property Ocupada As Boolean

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Return fAbrirRS("SELECT * FROM Habitaciones ORDER BY habHabitacion", IIf(plngId = 0, "", "habId = " & plngId))
        End Function

        Public Sub pcfBuscar()
            ' The query runs before the Id check; with Id 0 it asks for no id condition, and the
            ' check below then discards the result.
            Dim rs As ADODB.Recordset = pcfBuscarRS(Id)
            ' On Id 0 or no row, Id is set to 0 and the other fields keep their old values.
            If Id = 0 OrElse Not fHayFila(rs) Then
                Id = 0
                Exit Sub
            End If
            ' If turns a missing habOcupada into False before CBool.
            Habitacion = fCampo(rs, "habHabitacion") : IdLector = Val(fCampo(rs, "habIdLector")) : Ocupada = CBool(If(fCampo(rs, "habOcupada"), False))
        End Sub

        Public Function pcfGuardar() As Long
            ' Id takes the new key so this object then names the stored room.
            Id = fInsertar("INSERT INTO Habitaciones (habHabitacion, habIdLector, habOcupada) OUTPUT inserted.habId VALUES (@p0, @p1, @p2)", Habitacion, IdLector, Ocupada)
            Return Id
        End Function

        Public Sub pcfModificar()
            fEjecutar("UPDATE Habitaciones SET habHabitacion = @p0, habIdLector = @p1, habOcupada = @p2 WHERE habId = @p3", Habitacion, IdLector, Ocupada, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM Habitaciones WHERE habId = @p0", Id)
        End Sub
    End Class

    ''' <summary>A room service: a department's visit to a room, closed when the worker's RFID card is read there.</summary>
    Public Class cServiciosH
        Public Property Id As Long
        Public Property IdHabitacion As Long
        Public Property IdDepartamento As Long
        Public Property IdFuncionario As Long
        Public Property FechaAlta As Date
        Public Property FechaTermino As Date
        ''' <summary>0 open, 1 done, 2 cancelled.</summary>
        Public Property Status As Long
        Public Property ClaveRFID As String

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' The LEFT JOIN keeps services whose room row is missing, with habHabitacion empty;
            ' srhId DESC puts the newest service first.
            Return fAbrirRS("SELECT s.*, h.habHabitacion FROM ServiciosH s LEFT JOIN Habitaciones h ON h.habId = s.srhIdHabitacion ORDER BY s.srhId DESC",
                            IIf(plngId = 0, "", "srhId = " & plngId))
        End Function

        Public Sub pcfBuscar()
            Dim rs As ADODB.Recordset = pcfBuscarRS(Id)
            ' Same rule as the other loaders: no row or Id 0 leaves Id at 0 and the rest
            ' unchanged.
            If Id = 0 OrElse Not fHayFila(rs) Then
                Id = 0
                Exit Sub
            End If
            IdHabitacion = Val(fCampo(rs, "srhIdHabitacion")) : IdDepartamento = Val(fCampo(rs, "srhIdDepartamento")) : IdFuncionario = Val(fCampo(rs, "srhIdFuncionario"))
            FechaAlta = fCampo(rs, "srhFechaAlta") : FechaTermino = fCampo(rs, "srhFechaTermino") : Status = Val(fCampo(rs, "srhStatus"))
            ClaveRFID = fCampo(rs, "srhClaveRFID")
        End Sub

        Public Function pcfGuardar() As Long
            ' Seven values fill @p0 to @p6 in the order of the column list.
            Id = fInsertar("INSERT INTO ServiciosH (srhIdHabitacion, srhIdDepartamento, srhIdFuncionario, srhFechaAlta, srhFechaTermino, srhStatus, srhClaveRFID) " &
                           "OUTPUT inserted.srhId VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                           IdHabitacion, IdDepartamento, IdFuncionario, FechaAlta, FechaTermino, Status, ClaveRFID)
            Return Id
        End Function

        Public Sub pcfModificar()
            ' Id is the eighth value and fills @p7, the key in the WHERE clause.
            fEjecutar("UPDATE ServiciosH SET srhIdHabitacion = @p0, srhIdDepartamento = @p1, srhIdFuncionario = @p2, srhFechaAlta = @p3, srhFechaTermino = @p4, " &
                      "srhStatus = @p5, srhClaveRFID = @p6 WHERE srhId = @p7",
                      IdHabitacion, IdDepartamento, IdFuncionario, FechaAlta, FechaTermino, Status, ClaveRFID, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM ServiciosH WHERE srhId = @p0", Id)
        End Sub
    End Class
End Namespace
