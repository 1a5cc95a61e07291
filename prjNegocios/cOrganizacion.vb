Namespace prjNegocios
    Public Class cOrganizacion
        Public Property Id As Long
        Public Property Descripcion As String
        Public Property Direccion As String
        Public Property Tel1 As String
        Public Property Tel2 As String
        Public Property IdFuncionario As Long
        Public Property NombreLogo As String
        Public Property NombreLogo2 As String
        Public Property Titulo1 As String
        Public Property Titulo2 As String
        Public Property Titulo3 As String
        Public Property Titulo4 As String

        ''' <summary>Organisations, newest first; plngId picks one.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' With plngId 0 no orgIdOrg condition is passed and every organisation is returned.
            Return fAbrirRS("SELECT * FROM Organizacion ORDER BY orgIdOrg DESC", IIf(plngId = 0, "", "orgIdOrg = " & plngId))
        End Function

        ''' <summary>
        ''' Every organisation, newest first, each as a cOrganizacion. This object is filled from the
        ''' one whose Id it holds; its Id becomes 0 when there is none.
        ''' </summary>
        Public Function pcfBuscar() As Collection
            ' blnHallado starts False and turns True only when a row's key equals this object's
            ' Id.
            Dim col As New Collection, rs As ADODB.Recordset = pcfBuscarRS(), blnHallado As Boolean
            ' When rs is Nothing the loop is skipped, the collection stays empty and, since
            ' blnHallado is still False, Id becomes 0.
            If rs IsNot Nothing Then
                Do While Not rs.EOF
                    Dim o As New cOrganizacion
                    o.Id = fCampo(rs, "orgIdOrg") : o.Descripcion = fCampo(rs, "orgDescOrg") : o.Direccion = fCampo(rs, "orgDireccion")
                    o.Tel1 = fCampo(rs, "orgTel1") : o.Tel2 = fCampo(rs, "orgTel2") : o.IdFuncionario = Val(fCampo(rs, "orgIdFuncionario"))
                    o.NombreLogo = fCampo(rs, "orgNombreLogo") : o.NombreLogo2 = fCampo(rs, "orgNombreLogo2")
                    o.Titulo1 = fCampo(rs, "orgTitulo1") : o.Titulo2 = fCampo(rs, "orgTitulo2") : o.Titulo3 = fCampo(rs, "orgTitulo3") : o.Titulo4 = fCampo(rs, "orgTitulo4")
                    ' With Id 5 and rows 7, 5, 3, row 5 fills this object and all three go into
                    ' the collection; with Id 9 nothing matches and Id becomes 0.
                    If o.Id = Id Then
                        blnHallado = True
                        ' Every data property is copied, so this object ends equal to the matching
                        ' element except for being a separate instance.
                        Descripcion = o.Descripcion : Direccion = o.Direccion : Tel1 = o.Tel1 : Tel2 = o.Tel2 : IdFuncionario = o.IdFuncionario
                        NombreLogo = o.NombreLogo : NombreLogo2 = o.NombreLogo2 : Titulo1 = o.Titulo1 : Titulo2 = o.Titulo2 : Titulo3 = o.Titulo3 : Titulo4 = o.Titulo4
                    End If
                    col.Add(o)
                    rs.MoveNext()
                Loop
            End If
            ' Resetting Id here lets callers test Id <> 0 to see whether their organisation still
            ' exists.
            If Not blnHallado Then Id = 0
            Return col
        End Function

        Public Function pcfGuardar() As Long
            ' Eleven values fill @p0 to @p10 in the order of the column list; Id takes the
            ' returned key.
            Id = fInsertar("INSERT INTO Organizacion (orgDescOrg, orgDireccion, orgTel1, orgTel2, orgIdFuncionario, orgNombreLogo, orgNombreLogo2, orgTitulo1, " &
                           "orgTitulo2, orgTitulo3, orgTitulo4) OUTPUT inserted.orgIdOrg VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                           Descripcion, Direccion, Tel1, Tel2, IdFuncionario, NombreLogo, NombreLogo2, Titulo1, Titulo2, Titulo3, Titulo4)
            Return Id
        End Function

        Public Sub pcfModificar()
            ' Id is the twelfth value and fills @p11, the key in the WHERE clause; the other
            ' eleven follow the SET order.
            fEjecutar("UPDATE Organizacion SET orgDescOrg = @p0, orgDireccion = @p1, orgTel1 = @p2, orgTel2 = @p3, orgIdFuncionario = @p4, orgNombreLogo = @p5, " &
                      "orgNombreLogo2 = @p6, orgTitulo1 = @p7, orgTitulo2 = @p8, orgTitulo3 = @p9, orgTitulo4 = @p10 WHERE orgIdOrg = @p11",
                      Descripcion, Direccion, Tel1, Tel2, IdFuncionario, NombreLogo, NombreLogo2, Titulo1, Titulo2, Titulo3, Titulo4, Id)
        End Sub

        ''' <summary>Stores only the four report titles.</summary>
        Public Sub pcfModificar_Titulos()
            ' Description, address, phones, head and logos are left as stored; only the four
            ' titles and Id are read from this object.
            fEjecutar("UPDATE Organizacion SET orgTitulo1 = @p0, orgTitulo2 = @p1, orgTitulo3 = @p2, orgTitulo4 = @p3 WHERE orgIdOrg = @p4",
                      Titulo1, Titulo2, Titulo3, Titulo4, Id)
        End Sub
    End Class

    ''' <summary>
    ''' A department belongs to an area (IdArea) and has a head employee (IdFuncionario);
    ''' pcfEliminar refuses while employees still point to it.
    ''' </summary>
    Public Class cDepartamentos
        Public Property Id As Long
        Public Property Descripcion As String
        Public Property IdArea As Long
        Public Property IdFuncionario As Long
        Public Property RFID As String
        Public Property Activo As Boolean

        ''' <summary>Departments with the name of their head; plngId picks one.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' The LEFT JOIN keeps departments with no head, whose name columns then come back
            ' empty; rows are ordered by department name.
            Return fAbrirRS("SELECT d.*, f.funNombre, f.funApePat, f.funApeMat FROM Departamentos d " &
                            "LEFT JOIN Funcionarios f ON f.funIdFuncionario = d.depIdFuncionario ORDER BY d.depDescDepto",
                            IIf(plngId = 0, "", "depIdDepto = " & plngId))
        End Function

        Public Sub pcfBuscar()
            Dim rs As ADODB.Recordset = pcfBuscarRS(Id)
            ' No row or Id 0 leaves Id at 0 and the other fields unchanged.
            If Id = 0 OrElse Not fHayFila(rs) Then
                Id = 0
                Exit Sub
            End If
            Descripcion = fCampo(rs, "depDescDepto") : IdArea = Val(fCampo(rs, "depIdArea")) : IdFuncionario = Val(fCampo(rs, "depIdFuncionario"))
            ' If turns a missing depActivo into False before CBool.
            RFID = fCampo(rs, "depRFID") : Activo = CBool(If(fCampo(rs, "depActivo"), False))
        End Sub

        Public Function pcfGuardar() As Long
            ' Five values fill @p0 to @p4 in column order; Id takes the returned key.
            Id = fInsertar("INSERT INTO Departamentos (depDescDepto, depIdArea, depIdFuncionario, depRFID, depActivo) OUTPUT inserted.depIdDepto " &
                           "VALUES (@p0, @p1, @p2, @p3, @p4)", Descripcion, IdArea, IdFuncionario, RFID, Activo)
            Return Id
        End Function

        Public Sub pcfModificar()
            ' Id is the sixth value and fills @p5, the key in the WHERE clause.
            fEjecutar("UPDATE Departamentos SET depDescDepto = @p0, depIdArea = @p1, depIdFuncionario = @p2, depRFID = @p3, depActivo = @p4 WHERE depIdDepto = @p5",
                      Descripcion, IdArea, IdFuncionario, RFID, Activo, Id)
        End Sub

        Public Sub pcfEliminar()
            ' If the count for this department is 2, Err.Raise throws before the DELETE line, so
            ' nothing is deleted and the caller gets the message; only a result of 0 or less
            ' reaches the delete.
            If fEjecutar("SELECT COUNT(*) FROM Funcionarios WHERE funIdDepto = @p0", Id) > 0 Then Err.Raise(-2147217873, , "Hay funcionarios en el departamento.")
            fEjecutar("DELETE FROM Departamentos WHERE depIdDepto = @p0", Id)
        End Sub
    End Class

    Public Class cFuncionarios
        Public Property Id As Long
        Public Property Nombre As String
        Public Property APaterno As String
        Public Property AMaterno As String
        Public Property Puesto As String
        Public Property ClaveNomina As String
        Public Property IdDepartamento As Long
        Public Property IdUbicacion As Long
        Public Property Activo As Boolean

        Public ReadOnly Property NombreFull As String
            Get
                ' Nothing concatenates as an empty string and Trim strips only the ends: "Ana",
                ' "", "" gives "Ana", while "Ana", "", "Ruiz" keeps two inner spaces, "Ana  Ruiz".
                Return Trim(Nombre & " " & APaterno & " " & AMaterno)
            End Get
        End Property

        ''' <summary>Employees by surname; plngId picks one.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' Ordered by paternal surname, then maternal surname, then first name; with plngId 0
            ' no funIdFuncionario condition is passed.
            Return fAbrirRS("SELECT * FROM Funcionarios ORDER BY funApePat, funApeMat, funNombre", IIf(plngId = 0, "", "funIdFuncionario = " & plngId))
        End Function

        Public Sub pcfBuscar()
            Dim rs As ADODB.Recordset = pcfBuscarRS(Id)
            ' No row or Id 0 leaves Id at 0 and the other fields unchanged.
            If Id = 0 OrElse Not fHayFila(rs) Then
                Id = 0
                Exit Sub
            End If
            Nombre = fCampo(rs, "funNombre") : APaterno = fCampo(rs, "funApePat") : AMaterno = fCampo(rs, "funApeMat") : Puesto = fCampo(rs, "funPuesto")
            ' Val turns the department and location keys into numbers; a missing value gives 0.
            ClaveNomina = fCampo(rs, "funClaveNomina") : IdDepartamento = Val(fCampo(rs, "funIdDepto")) : IdUbicacion = Val(fCampo(rs, "funIdUbicacion"))
            Activo = CBool(If(fCampo(rs, "funActivo"), False))
        End Sub

        Public Function pcfGuardar() As Long
            ' Eight values fill @p0 to @p7 in column order; Id takes the returned key.
            Id = fInsertar("INSERT INTO Funcionarios (funNombre, funApePat, funApeMat, funPuesto, funClaveNomina, funIdDepto, funIdUbicacion, funActivo) " &
                           "OUTPUT inserted.funIdFuncionario VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                           Nombre, APaterno, AMaterno, Puesto, ClaveNomina, IdDepartamento, IdUbicacion, Activo)
            Return Id
        End Function

        Public Sub pcfModificar()
            ' Id is the ninth value and fills @p8, the key in the WHERE clause.
            fEjecutar("UPDATE Funcionarios SET funNombre = @p0, funApePat = @p1, funApeMat = @p2, funPuesto = @p3, funClaveNomina = @p4, funIdDepto = @p5, " &
                      "funIdUbicacion = @p6, funActivo = @p7 WHERE funIdFuncionario = @p8",
                      Nombre, APaterno, AMaterno, Puesto, ClaveNomina, IdDepartamento, IdUbicacion, Activo, Id)
        End Sub

        Public Sub pcfEliminar()
            ' No related rows are counted first, unlike cDepartamentos.pcfEliminar.
            fEjecutar("DELETE FROM Funcionarios WHERE funIdFuncionario = @p0", Id)
        End Sub
    End Class

    Public Class cUsuarios
        Public Property Id As Long
        Public Property Nombre As String
        Public Property Contra As String
        Public Property IdFuncionario As Long
        Public Property Activo As Boolean

        ''' <summary>Users with their employee's name; plngId picks one.</summary>
        Public Function pcfBuscarRS(Optional ByVal plngId As Long = 0) As ADODB.Recordset
            ' There is no ORDER BY, so the row order is whatever the database returns; the LEFT
            ' JOIN keeps users with no employee.
            Return fAbrirRS("SELECT u.*, f.funNombre, f.funApePat, f.funApeMat FROM Usuarios u LEFT JOIN Funcionarios f ON f.funIdFuncionario = u.usrIdFuncionario",
                            IIf(plngId = 0, "", "usrCveUsuario = " & plngId))
        End Function

        Public Sub pcfBuscar()
            Dim rs As ADODB.Recordset = pcfBuscarRS(Id)
            ' No row or Id 0 leaves Id at 0 and the other fields unchanged.
            If Id = 0 OrElse Not fHayFila(rs) Then
                Id = 0
                Exit Sub
            End If
            Nombre = fCampo(rs, "usrNombre") : Contra = fCampo(rs, "usrContra") : IdFuncionario = Val(fCampo(rs, "usrIdFuncionario"))
            Activo = CBool(If(fCampo(rs, "usrActivo"), False))
        End Sub

        Public Function pcfGuardar() As Long
            ' Contra is sent just as the property holds it; Id takes the returned key.
            Id = fInsertar("INSERT INTO Usuarios (usrNombre, usrContra, usrIdFuncionario, usrActivo) OUTPUT inserted.usrCveUsuario VALUES (@p0, @p1, @p2, @p3)",
                           Nombre, Contra, IdFuncionario, Activo)
            Return Id
        End Function

        Public Sub pcfModificar()
            ' Id fills @p4, the key in the WHERE clause.
            fEjecutar("UPDATE Usuarios SET usrNombre = @p0, usrContra = @p1, usrIdFuncionario = @p2, usrActivo = @p3 WHERE usrCveUsuario = @p4",
                      Nombre, Contra, IdFuncionario, Activo, Id)
        End Sub

        Public Sub pcfEliminar()
            fEjecutar("DELETE FROM Usuarios WHERE usrCveUsuario = @p0", Id)
        End Sub
    End Class
End Namespace
