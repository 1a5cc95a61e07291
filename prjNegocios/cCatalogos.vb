Namespace prjNegocios
    ''' <summary>
    ''' Each catalogue class here follows one pattern: the properties hold one row, pcfBuscarRS
    ''' reads, pcfGuardar inserts and returns the key from the OUTPUT clause, and pcfModificar and
    ''' pcfEliminar act on the row whose key equals Id.
    ''' </summary>
    Public Class cColores
        Public Property Id As Long
        Public Property Color As String

        ''' <summary>
        ''' With plngId 0 the second argument to fAbrirRS is an empty string, so no id condition is
        ''' given; with plngId 7 it is "colId = 7". The list is ordered by the colour name either
        ''' way.
        ''' </summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Return fAbrirRS("SELECT colId, colColor FROM Colores ORDER BY colColor", IIf(plngId = 0, "", "colId = " & plngId))
        End Function

        ''' <summary>
        ''' Only Color is sent, and Id is left as it was, so the caller must keep the returned key
        ''' before it can modify or delete the new row.
        ''' </summary>
        Public Function pcfGuardar() As Long
            Return fInsertar("INSERT INTO Colores (colColor) OUTPUT inserted.colId VALUES (@p0)", Color)
        End Function

        Public Sub pcfModificar()
            ' Values bind to the placeholders by position, so Color fills @p0 and Id fills @p1;
            ' the argument order must match the SQL.
            fEjecutar("UPDATE Colores SET colColor = @p0 WHERE colId = @p1", Color, Id)
        End Sub

        Public Sub pcfEliminar()
            ' Uses Id alone; Color plays no part in which row is deleted.
            fEjecutar("DELETE FROM Colores WHERE colId = @p0", Id)
        End Sub
    End Class

    ''' <summary>
    ''' Same pattern as cColores, over Materiales with the key matId and the name matMaterial.
    ''' </summary>
    Public Class cMateriales
        Public Property Id As Long
        Public Property Material As String

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Return fAbrirRS("SELECT matId, matMaterial FROM Materiales ORDER BY matMaterial", IIf(plngId = 0, "", "matId = " & plngId))
        End Function

        Public Function pcfGuardar() As Long
            Return fInsertar("INSERT INTO Materiales (matMaterial) OUTPUT inserted.matId VALUES (@p0)", Material)
        End Function

        Public Sub pcfModificar()
            fEjecutar("UPDATE Materiales SET matMaterial = @p0 WHERE matId = @p1", Material, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM Materiales WHERE matId = @p0", Id)
        End Sub
    End Class

    ''' <summary>
    ''' Same pattern as cColores, over Equipos with the key equId and the name equEquipo.
    ''' </summary>
    Public Class cEquipos
        Public Property Id As Long
        Public Property Equipo As String

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Return fAbrirRS("SELECT equId, equEquipo FROM Equipos ORDER BY equEquipo", IIf(plngId = 0, "", "equId = " & plngId))
        End Function

        Public Function pcfGuardar() As Long
            Return fInsertar("INSERT INTO Equipos (equEquipo) OUTPUT inserted.equId VALUES (@p0)", Equipo)
        End Function

        Public Sub pcfModificar()
            fEjecutar("UPDATE Equipos SET equEquipo = @p0 WHERE equId = @p1", Equipo, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM Equipos WHERE equId = @p0", Id)
        End Sub
    End Class

    ''' <summary>
    ''' Same pattern as cColores, over Puestos with the key pstId and the name pstPuesto.
    ''' </summary>
    Public Class cPuestos
        Public Property Id As Long
        Public Property Puesto As String

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Return fAbrirRS("SELECT pstId, pstPuesto FROM Puestos ORDER BY pstPuesto", IIf(plngId = 0, "", "pstId = " & plngId))
        End Function

        Public Function pcfGuardar() As Long
            Return fInsertar("INSERT INTO Puestos (pstPuesto) OUTPUT inserted.pstId VALUES (@p0)", Puesto)
        End Function

        Public Sub pcfModificar()
            fEjecutar("UPDATE Puestos SET pstPuesto = @p0 WHERE pstId = @p1", Puesto, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM Puestos WHERE pstId = @p0", Id)
        End Sub
    End Class

    ''' <summary>
    ''' Adds the Activo flag, stored in motActivo and sent after the description on insert and
    ''' update.
    ''' </summary>
    Public Class cMotivoCambioEstado
        Public Property Id As Long
        Public Property Descripcion As String
        Public Property Activo As Boolean

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Return fAbrirRS("SELECT motIdMotCambio, motDescMotCambio, motActivo FROM MotivosCambioEstado ORDER BY motDescMotCambio", IIf(plngId = 0, "", "motIdMotCambio = " & plngId))
        End Function

        Public Function pcfGuardar() As Long
            ' Descripcion fills @p0 and Activo fills @p1.
            Return fInsertar("INSERT INTO MotivosCambioEstado (motDescMotCambio, motActivo) OUTPUT inserted.motIdMotCambio VALUES (@p0, @p1)", Descripcion, Activo)
        End Function

        Public Sub pcfModificar()
            ' Three values in placeholder order, Descripcion, Activo, then Id as the key in @p2.
            fEjecutar("UPDATE MotivosCambioEstado SET motDescMotCambio = @p0, motActivo = @p1 WHERE motIdMotCambio = @p2", Descripcion, Activo, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM MotivosCambioEstado WHERE motIdMotCambio = @p0", Id)
        End Sub
    End Class

    Public Class cCategoBienes
        Public Property Id As Long
        Public Property Descripcion As String

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            Return fAbrirRS("SELECT catIdCat, catCatDesc FROM CategoBienes ORDER BY catCatDesc", IIf(plngId = 0, "", "catIdCat = " & plngId))
        End Function

        ''' <summary>Every category, each as a cCategoBienes; the one whose Id this object holds also fills it.</summary>
        Public Function pcfBuscar() As Collection
            ' Called with no id, so the whole category list is read; when rs is Nothing the empty
            ' collection comes back and this object is not touched.
            Dim col As New Collection, rs As ADODB.Recordset = pcfBuscarRS()
            If rs Is Nothing Then Return col
            Do While Not rs.EOF
                Dim o As New cCategoBienes
                o.Id = fCampo(rs, "catIdCat")
                o.Descripcion = fCampo(rs, "catCatDesc")
                ' When no row matches, Descripcion keeps its old value and Id is not reset, unlike
                ' cOrganizacion.pcfBuscar.
                If o.Id = Id Then Descripcion = o.Descripcion
                col.Add(o)
                ' MoveNext is the only step that moves toward EOF; without it the loop would never
                ' end.
                rs.MoveNext()
            Loop
            Return col
        End Function

        Public Function pcfGuardar() As Long
            Return fInsertar("INSERT INTO CategoBienes (catCatDesc) OUTPUT inserted.catIdCat VALUES (@p0)", Descripcion)
        End Function

        Public Sub pcfModificar()
            fEjecutar("UPDATE CategoBienes SET catCatDesc = @p0 WHERE catIdCat = @p1", Descripcion, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM CategoBienes WHERE catIdCat = @p0", Id)
        End Sub
    End Class

    Public Class cEstadoBien
        Public Property Id As Long
        Public Property Descripcion As String
        Public Property InactivaBien As Boolean

        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' The row also carries estInactivaBien, which pcfBuscar reads into InactivaBien.
            Return fAbrirRS("SELECT estIdEstado, estDescEstado, estInactivaBien FROM EstadoBien ORDER BY estDescEstado", IIf(plngId = 0, "", "estIdEstado = " & plngId))
        End Function

        ''' <summary>Every state, each as a cEstadoBien; the one whose Id this object holds also fills it.</summary>
        Public Function pcfBuscar() As Collection
            Dim col As New Collection, rs As ADODB.Recordset = pcfBuscarRS()
            If rs Is Nothing Then Return col
            Do While Not rs.EOF
                Dim o As New cEstadoBien
                o.Id = fCampo(rs, "estIdEstado")
                o.Descripcion = fCampo(rs, "estDescEstado")
                ' If gives False when fCampo returns Nothing, so a missing value reads as not
                ' inactivating; CBool then converts any other value.
                o.InactivaBien = CBool(If(fCampo(rs, "estInactivaBien"), False))
                ' Both the description and the flag are copied into this object when its Id is
                ' found.
                If o.Id = Id Then
                    Descripcion = o.Descripcion
                    InactivaBien = o.InactivaBien
                End If
                col.Add(o)
                rs.MoveNext()
            Loop
            Return col
        End Function

        Public Function pcfGuardar() As Long
            ' Descripcion fills @p0 and InactivaBien fills @p1.
            Return fInsertar("INSERT INTO EstadoBien (estDescEstado, estInactivaBien) OUTPUT inserted.estIdEstado VALUES (@p0, @p1)", Descripcion, InactivaBien)
        End Function

        Public Sub pcfModificar()
            fEjecutar("UPDATE EstadoBien SET estDescEstado = @p0, estInactivaBien = @p1 WHERE estIdEstado = @p2", Descripcion, InactivaBien, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM EstadoBien WHERE estIdEstado = @p0", Id)
        End Sub
    End Class

    ''' <summary>
    ''' Brands are the program's catalogue tblMarca. It keeps no category, so every brand is listed
    ''' under every asset category (marIdCat), which the category filter of the brand list reads.
    ''' </summary>
    Public Class cMarca
        Public Property Id As Long
        Public Property Descripcion As String

        Public Function pcfBuscarRS() As ADODB.Recordset
            ' The CROSS JOIN repeats each brand once per category row: 3 brands and 4 categories
            ' give 12 rows, and an empty CategoBienes gives no rows at all.
            Return fAbrirRS("SELECT m.idMarca AS marIdMarca, m.NombreMarca AS marDescMarca, c.catIdCat AS marIdCat FROM tblMarca m CROSS JOIN CategoBienes c ORDER BY m.NombreMarca")
        End Function
    End Class

    ''' <summary>Areas are the program's catalogue tblArea.</summary>
    Public Class cArea
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' The id filter names the alias areIdArea, not the table column idArea; the alias is
            ' what the rows carry.
            Return fAbrirRS("SELECT idArea AS areIdArea, NombreArea AS areDesc FROM tblArea ORDER BY NombreArea", IIf(plngId = 0, "", "areIdArea = " & plngId))
        End Function
    End Class

    ''' <summary>Locations are the program's catalogue tblUbicacion.</summary>
    Public Class cUbicacion
        Public Function pcfBuscarRS() As ADODB.Recordset
            ' Takes no id, so the whole location list comes back, ordered by name.
            Return fAbrirRS("SELECT idUbicacion AS ubiId, NombreUbicacion AS ubiDescripcion FROM tblUbicacion ORDER BY NombreUbicacion")
        End Function
    End Class
End Namespace
