Public Class frmPermisos

    Dim ismod As Boolean = False
    Dim idselec As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        Call lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub

    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        tsbNuevo.Enabled = Not pbolEnabled

        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.Enabled = pbolEnabled

        txtNombre.ReadOnly = Not pbolEnabled

        Grid.Enabled = Not pbolEnabled

        If Not pbolEnabled Then
            lfVerificarPermisos(pEnumCatPermisos.epcEmpresas)
        End If

    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Call lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        Call lfHabilitarControles(True)
    End Sub

    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try

            idselec = Grid.Rows(pintRowIndex).Cells("idPerfil").Value
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("Nombre").Value
            txtNombre.Tag = txtNombre.Text

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
        Call lfCargarNodos()
        Try
            Dim valor As String = ""
            valor = Grid.Rows(e.RowIndex).Cells("Perfil").Value
            Call lfChecarNodosCadenaPermisos(valor)
        Catch ex As Exception

        End Try
        Try
            txttp.SelectedValue = Grid.Rows(e.RowIndex).Cells("idtp").Value


            If Val(Grid.Rows(e.RowIndex).Cells("idtp").Value.ToString) > 0 Then
                checktp.Checked = True
            Else
                checktp.Checked = False

            End If
        Catch ex As Exception
            checktp.Checked = False
        End Try
    End Sub
    Private Sub cargagrid()

        Dim strSQL As String = "SELECT * from tblPerfiles"

        ' Ahora voy a abrir mi conexion
        Dim ConexionSQL As SqlClient.SqlConnection = pfAbrirConexionEx()

        ' Declaro un DataAdapter que me permite consultar en una conexion dada un Select de los que tengo definidos

        Dim DAEmpresas As New SqlClient.SqlDataAdapter(strSQL, ConexionSQL)
        ' Declaro un objeto DataSet para llenarlo con la informacion del DataAdapter
        ' quien se encarga de obtener la informacion
        Dim DSEmpresas As New DataSet

        Try
            ' LLeno mi DataSet usando el metodo fill del Dataadapter
            DAEmpresas.Fill(DSEmpresas, "Bien")

            ' Las Grids tienen una propiedad que se llama autogenerar columnas
            Grid.AutoGenerateColumns = False
            ' La siguiente propiedad me sirve para que le indique a la
            ' grid que no puede agregar filas al hacer click en ella
            Grid.AllowUserToAddRows = False
            ' Esta propiedad se parece a la anterior atiende a que el
            ' usuario NO puede borrar filas
            Grid.AllowUserToDeleteRows = False
            ' Esta tambien me sirve para que el usuario NO pueda reordenar
            ' las columnas de la grid
            Grid.AllowUserToOrderColumns = False
            ' Esto sirve para que el usario NO pueda cambiar el tamaño
            ' de las filas de la grid
            Grid.AllowUserToResizeRows = False

            ' Primero vacio las columnas de la grid
            Grid.Columns.Clear()
            ' Luego cargo los datos que voy a mostrar
            Grid.DataSource = DSEmpresas.Tables("Bien")
        Catch ex As Exception
            ' Si hubiera algun error al llenar los datos, pues mostrar un mensaje.. 
            MessageBox.Show(ex.Message)
        Finally
            DAEmpresas.Dispose()
        End Try
    End Sub
    Public Sub Consultar(ByVal consulta As String)

        Dim obj As New AccesoBD
        Dim ConexionSTR As String = ""


        ' Abriendo conexion 

        ConexionSTR = obj.Cadena()

        Dim Da As New SqlClient.SqlDataAdapter(consulta, ConexionSTR)
        Dim Ds As New DataSet
        Try

            Da.Fill(Ds, "tabla1")
            Da.Dispose()
            Grid.DataSource = Ds.Tables(0)
        Catch ex As Exception
            Da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            Grid.Columns("idPerfil").Visible = False
            Grid.Columns("Perfil").Visible = False
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmPermisos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)
        Try
            Consultar("Select * from tblPerfiles")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False
        lfVerificarPermisos(pEnumCatPermisos.epcEmpresas)
        Try
            lfCargarCatalogoID3(txttp, "idTipoActivo", "NombreTA", "SELECT  idTipoActivo,NombreTA FROM tblTipoActivo where AvisoGerente = 1")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' Antes de continuar vamos a recuperar la cadena del arbol
        Dim lstrCadenaPermisos As String = lfObtenerCadenaPermisos()
        Dim valor As String = ""
        ' Comprobar que el nombre este lleno
        If txtNombre.Text.Length > 0 Then
            'Verificando que registro NO existiera
            If ismod = True Then
                'aqui esta lo de modificar

                If checktp.Checked = True AndAlso txttp.SelectedValue IsNot Nothing Then
                    valor = "IF (NOT EXISTS(SELECT * FROM tblPerfiles WHERE Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) " & _
                                          "  BEGIN" & _
                                          " UPDATE tblPerfiles SET Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', Perfil = '" & lstrCadenaPermisos & "', idtp=" & txttp.SelectedValue.ToString & " " & _
                                          " WHERE idPerfil = " & idselec & _
                                          " END" & _
                                          " ELSE " & _
                                          " BEGIN" & _
                                          " UPDATE tblPerfiles SET Perfil = '" & lstrCadenaPermisos & "', Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', idtp=" & txttp.SelectedValue.ToString & " " & _
                                                  " WHERE idPerfil = " & idselec & _
                                          " END"
                Else

                    valor = "IF (NOT EXISTS(SELECT * FROM tblPerfiles WHERE Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) " & _
                                          "  BEGIN" & _
                                          " UPDATE tblPerfiles SET Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', Perfil = '" & lstrCadenaPermisos & "', idtp=-1 " & _
                                          " WHERE idPerfil = " & idselec & _
                                          " END" & _
                                          " ELSE " & _
                                          " BEGIN" & _
                                          " UPDATE tblPerfiles SET Perfil = '" & lstrCadenaPermisos & "', Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', idtp=-1 " & _
                                                  " WHERE idPerfil = " & idselec & _
                                          " END"

                End If


            Else
                If checktp.Checked = True AndAlso txttp.SelectedValue IsNot Nothing Then
                    valor = "IF (NOT EXISTS(SELECT * FROM tblPerfiles WHERE Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) " & _
                         "  BEGIN" & _
                         " INSERT INTO tblPerfiles(Nombre, Perfil,idtp) " & _
                         " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "', '" & lstrCadenaPermisos & "'," & txttp.SelectedValue.ToString & ") " & _
                         "END"
                Else

                    valor = "IF (NOT EXISTS(SELECT * FROM tblPerfiles WHERE Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) " & _
                         "  BEGIN" & _
                         " INSERT INTO tblPerfiles(Nombre, Perfil,idtp) " & _
                         " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "', '" & lstrCadenaPermisos & "',-1) " & _
                         "END"
                End If

            End If

            ismod = False
            TextBox1.Text = valor

            Try

                valor = pfExecQuery(valor, Nothing)
                If valor.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                Consultar("Select * from tblPerfiles")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            lfHabilitarControles(False)
        End If
    End Sub



    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim strSQL As String = ""
        strSQL = "DELETE FROM tblPerfiles where idPerfil = '" & idselec & "'"

        If Val(lfGetDato("Select count(NombreUN) as conteo from tblUnidadNegocio where idPerfil = '" & idselec & "'", "conteo")) > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de Unidades de Negocio", "TortebexTrack")
            Exit Sub

        Else

            Try

                strSQL = pfExecQuery(strSQL, Nothing)
                If strSQL.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try

        End If

        Try
            Consultar("Select * from tblPerfiles")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub

    Private mvarppPermisos As String = ""
    Private mvarppCheckarSubNodos As Boolean

    Public Property ppCheckarSubNodos() As Boolean
        Get
            Return mvarppCheckarSubNodos
        End Get
        Set(ByVal value As Boolean)
            mvarppCheckarSubNodos = value
        End Set
    End Property

    Public Property ppPermisos() As String
        Get
            ppPermisos = mvarppPermisos
        End Get
        Set(ByVal value As String)
            mvarppPermisos = value
        End Set
    End Property


    Private Sub lfCargarNodos()
        ' Debe construir el arbol de permisos con los permisos de la
        ' tabla de Permisos
        trvPermisos.Nodes.Clear()
        Dim dstPermisos As DataSet = pfExecQuerySelect("SELECT * FROM tblPermisos ORDER By orden ASC ", Nothing)
        If Not dstPermisos Is Nothing Then
            For Each fila As DataRow In dstPermisos.Tables(0).Rows
                Dim lstrPermiso As String = fila("perNombre").ToString.Trim
                Dim lintPermiso As String = fila("perId").ToString.Trim
                Dim lstrNodoPadre As String
                ' Ahora vamos a checar si son permisos de categoria o de acceso
                ' los permisos de categoria tiene el signo -
                If InStr(lstrPermiso, "-") > 0 Then
                    ' Si es un nodo padre obtenemos la parte antes del -
                    lstrNodoPadre = (Microsoft.VisualBasic.Left(lstrPermiso, InStr(lstrPermiso, "-") - 1)).Trim
                    ' Despues de sacar el Nombre del Padre sacamos el Nombre del nodo actual
                    lstrPermiso = (Microsoft.VisualBasic.Mid(lstrPermiso, InStr(lstrPermiso, "-") + 1)).Trim

                    ' Ahora vamos a buscar el nodo padre
                    ' y si existe se agrega como hijo
                    For Each lNodo As TreeNode In trvPermisos.Nodes
                        If lNodo.Text = lstrNodoPadre Then
                            ' Agregarlo al padre
                            lNodo.Nodes.Add(lstrPermiso).Tag = lintPermiso
                            Exit For
                        End If
                    Next

                Else
                    ' Los permisos de acceso son solo un permiso
                    ' y se colocan en la raiz del treeview
                    trvPermisos.Nodes.Add(lstrPermiso).Tag = lintPermiso
                End If
            Next
        End If

    End Sub
    Private Function lfObtenerCadenaPermisos() As String
        ' Esta funcion depende de que solo los nodos seleccionados traigan un Tag
        ' eso es lo que se va 'almacenar en el registro de cada perfil para definir los
        ' permisos que se le tienen que dar.
        ' La misma funcion se va usar para chequear los nodos que le correspondiente a
        ' cada perfil
        Dim lstrCadena As String = ""
        ' Vamos a recorrer el arbol de permisos en busca de los nodos activos
        ' y en caso de que esten, vamos a agregar su numero de permiso a la cadena
        For Each lNodo As TreeNode In trvPermisos.Nodes
            If lNodo.Checked Then
                lstrCadena += lNodo.Tag & "/"
            End If
            ' Y los hijos?
            For Each lNodoHijo As TreeNode In lNodo.Nodes
                If lNodoHijo.Checked Then
                    lstrCadena += lNodoHijo.Tag & "/"
                End If
            Next
        Next
        ' Si hay algun caractre / al final quitarlo
        If Microsoft.VisualBasic.Right(lstrCadena, 1) = "/" Then
            lstrCadena = Microsoft.VisualBasic.Left(lstrCadena, Len(lstrCadena) - 1)
        End If
        Return lstrCadena
    End Function
    Private Sub lfChecarNodo(ByVal pNodes As TreeNodeCollection, ByVal pbolCheck As Boolean)
        For Each ln As TreeNode In pNodes
            ln.Checked = pbolCheck
            lfChecarNodo(ln.Nodes, pbolCheck)
        Next
    End Sub
    Private Sub lfChecarNodosCadenaPermisos(ByVal pstrPermisos As String)
        Dim lstrPermisos As String() = Split(pstrPermisos, "/")
        Dim lintCounter As Integer
        ' Tomada desde el ASP y adaptada al Winforms

        ' Aqui recibimos una cadena que contiene los numeros de permisos 
        ' separados por / y los va a andar checando en el treeview, para 
        ' cada perfil
        ' Cuando llego el momento estas sub principal manda a llamar la revisión
        ' del nodo y continua con la revision del 
        ' siguiente valor
        For lintCounter = 0 To UBound(lstrPermisos)
            ' Manda a checar
            Call lfChecarNodoXTag(trvPermisos.Nodes, Val(lstrPermisos(lintCounter)), True)
        Next
        ' Al final hace visible el primer nodo
        If (trvPermisos.Nodes.Count > 0) _
        Then trvPermisos.Nodes(0).EnsureVisible()
    End Sub
    Private Function lfChecarNodoXTag(ByVal pNodes As TreeNodeCollection, ByVal pintTag As Integer, ByVal pbolChecked As Boolean) As Boolean
        ' lfChecarNodoXTag pretende ubicar el nodo con el TAG que recibe y una vez ubicado, hacerlo
        ' checado o unchecado.
        ' Esta función es recursiva. La recursividad la implementamos ya que podemos tener hijos y nietos
        ' al implementar una sub con esta reglas se reduce de gran manera el codigo que se debe escribir
        ' para implementar esta funcionalidad
        Dim lbolRes As Boolean = False

        ' Para cada nodo que se recibio como pNodes...
        For Each ln As TreeNode In pNodes
            ' Vamos a comparar el tag del nodo contra el tag del permiso 
            ' pintTag

            ' El problema es que en un Treenode el tag esta declarado como un object, no como string, integer o
            ' otra cosa...
            ' por eso hay que forzar la conversion a numero antes de comparar

            If Val(ln.Tag) = pintTag Then                     ' Asignación forzada de tipos... 
                ' Lo checo
                ln.Checked = pbolChecked
                ' Tambien los expando
                ln.Expand()
                If ln.Parent IsNot Nothing _
                Then ln.Parent.Expand()
                ' Que bueno que lo encontre porque me 
                ' permite ahorrarme tiempo de proceso
                lbolRes = True
                Exit For
            Else
                ' Si el numero de nodos hijo es mayor a 0 
                ' llamar la prueba de esos nodos hijos
                If ln.Nodes.Count > 0 _
                Then lbolRes = lfChecarNodoXTag(ln.Nodes, pintTag, pbolChecked)
                ' Si existio me salgo del ciclo For
                If lbolRes = True _
                Then Exit For
                ' Sino prosigo con el ciclo
            End If
        Next
        ' Ultimo paso regresa el valor que se genero en la revisión
        Return lbolRes
    End Function

    Private Sub chkSelectAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        lfChecarNodo(trvPermisos.Nodes, Me.chkSelectAll.Checked)
    End Sub

End Class
