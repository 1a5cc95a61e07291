' Builds an audit-scheduling form. On load, it fills a combo box with three audit kinds and
' selects the first one, then builds a tree of the organization, its areas and each area's
' departments from recordsets returned by the business classes. Tree node keys are the record id
' prefixed by O, A or D. Cancel closes the form.
Option Strict Off
Option Explicit On
Friend Class frmProgramacionDeAuditorias
	Inherits System.Windows.Forms.Form
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Me.Close()
	End Sub
	
    Private Sub frmProgramacionDeAuditorias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboTipo.Items.Clear()
        ' Each item text ends in its numeric code after 300 spaces, keeping the code at the tail
        ' of the text, apart from the label.
        cboTipo.Items.Add("Auditoria Programada" & Space(300) & "0")
        cboTipo.Items.Add("Recepcion" & Space(300) & "1")
        cboTipo.Items.Add("Entrega - Recepcion" & Space(300) & "2")
        cboTipo.SelectedItem = cboTipo.Items(0)

        plCargarArbol()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
	
    Sub plCargarArbol()
        ' Llena el treeview
        ' Llena todos los nodos del arbol
        Dim objOrg As prjNegocios.cOrganizacion
        Dim objArea As prjNegocios.cArea
        Dim objDepto As prjNegocios.cDepartamentos
        Dim objFuncionario As prjNegocios.cFuncionarios

        objOrg = New prjNegocios.cOrganizacion
        objArea = New prjNegocios.cArea
        objDepto = New prjNegocios.cDepartamentos
        objFuncionario = New prjNegocios.cFuncionarios

        Dim rsTodasAreas, rsTodosDepartamentos, rsOrg As ADODB.Recordset

        Dim NodoOrg, NodoArea, NodoDepartamento As System.Windows.Forms.TreeNode
        Dim OrgDescripcion As String = "Organizacion: "
        Dim OrgId As Long = 0

        ' If no organization row comes back, the root node is still added, with key "O0" and only
        ' the "Organizacion: " label.
        rsOrg = objOrg.pcfBuscarRS(0)

        If Not rsOrg Is Nothing Then
            If Not rsOrg.EOF Then
                OrgDescripcion = OrgDescripcion & pfCampo(rsOrg, "orgDescOrg")
                OrgId = Val(pfCampo(rsOrg, "orgIdOrg"))
            End If
        End If

        NodoOrg = trvArbol.Nodes.Add("O" & OrgId, OrgDescripcion)

        ' obtiene todas las areas 
        rsTodasAreas = objArea.pcfBuscarRS(0)
        ' Leaving here keeps just the unexpanded organization node, with no areas or departments.
        If rsTodasAreas Is Nothing Then
            Exit Sub
        End If

        ' obtiene todos los departamentos 
        rsTodosDepartamentos = objDepto.pcfBuscarRS(0)
        If rsTodosDepartamentos Is Nothing Then
            Exit Sub
        End If


        Do While Not rsTodasAreas.EOF
            ' agrega un nodo
            NodoArea = NodoOrg.Nodes.Add("A" & Val(pfCampo(rsTodasAreas, "areIdArea")), pfCampo(rsTodasAreas, "areDesc"))

            ' obtiene los departamentos de un area
            rsTodosDepartamentos.Filter = "(depIdArea = " & Val(pfCampo(rsTodasAreas, "areIdArea")) & ")"

            Do While Not rsTodosDepartamentos.EOF
                ' agrega un nodo
                NodoDepartamento = NodoArea.Nodes.Add("D" & Val(pfCampo(rsTodosDepartamentos, "depIdDepto")), pfCampo(rsTodosDepartamentos, "depDescDepto"))

                rsTodosDepartamentos.MoveNext()

            Loop

            ' Expanding after the inner loop shows all of the area's departments at once.
            NodoArea.Expand()

            rsTodasAreas.MoveNext()

        Loop

        NodoOrg.Expand()

    End Sub

    Private Sub cmdGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerar.Click
        Debug.Print("hola")
    End Sub
End Class
