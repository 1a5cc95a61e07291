' Builds a checkable tree of organization, areas, departments and officials from business-layer
' recordsets, then writes one PDB data file for each checked official that lists the assets
' located with them. Load fills the type combo and calls plCargarArbol. The Generar button calls
' pfGenerarPDBs, which relies on the four-level tree and the letter-prefixed node names that
' plCargarArbol assigns. Checking a node checks its whole subtree, and the root node cannot be
' collapsed.
Imports prjPDBxCSVConverter

Public Class frmGenerarAuditoriaMovil


    Private Sub frmGenerarAuditoriaMovil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cboTipo.Items.Clear()
        ' Each label is padded with 300 spaces before its numeric code, so the code sits beyond
        ' the visible width of the combo while still being part of the item text.
        cboTipo.Items.Add("Auditoria Programada" & Space(300) & "0")
        cboTipo.Items.Add("Recepcion" & Space(300) & "1")
        cboTipo.Items.Add("Entrega - Recepcion" & Space(300) & "2")

        cboTipo.SelectedItem = cboTipo.Items.Item(0)

        plCargarArbol()

    End Sub
    ''' <summary>
    ''' Node keys are a type letter plus the record id (O, A, D, F), so area 3 becomes "A3";
    ''' pfGenerarPDBs later reads the id back from the "F" keys.
    ''' </summary>
    Public Sub plCargarArbol()
        Dim lngOrganizacion As Long
        Dim ar As TreeNode, de As TreeNode, Fu As TreeNode, DT As TreeNode
        Dim clsOrg As New prjNegocios.cOrganizacion
        Dim clsArea As New prjNegocios.cArea, clsDepa As New prjNegocios.cDepartamentos
        Dim clsFuncionario As New prjNegocios.cFuncionarios
        Dim rsArea As ADODB.Recordset, rsDepa As ADODB.Recordset, rsFunci As ADODB.Recordset, rsOrg As ADODB.Recordset
        Dim strTexto As String = "Organizacion: "

        ' With no organization record the root is still added, keyed "O0" and showing only the
        ' label text.
        lngOrganizacion = 0
        rsOrg = clsOrg.pcfBuscarRS(0)
        If Not rsOrg Is Nothing Then
            If Not rsOrg.EOF Then
                strTexto = strTexto & CStr(pfCampo(rsOrg, "orgDescOrg"))
                lngOrganizacion = CLng(Val(pfCampo(rsOrg, "orgIdOrg")))
            End If
        End If

        DT = trvArbol.Nodes.Add("O" & lngOrganizacion, strTexto)
        rsArea = clsArea.pcfBuscarRS(0)
        ' If any of the three lookups returns Nothing, the tree keeps only the organization node.
        If rsArea Is Nothing Then Exit Sub
        rsDepa = clsDepa.pcfBuscarRS(0)
        If rsDepa Is Nothing Then Exit Sub
        rsFunci = clsFuncionario.pcfBuscarRS(0)
        If rsFunci Is Nothing Then Exit Sub
        While Not rsArea.EOF
            ar = DT.Nodes.Add("A" & Val(pfCampo(rsArea, "areIdArea")), pfCampo(rsArea, "areDesc"))
            ' Setting Filter restricts the shared department recordset to this area and moves it
            ' to the first match, so the inner loop starts over for each area; the officials
            ' filter below works the same way per department.
            rsDepa.Filter = "(depIdArea = " & Val(pfCampo(rsArea, "areIdArea")) & ")"
            While Not rsDepa.EOF
                de = ar.Nodes.Add("D" & Val(pfCampo(rsDepa, "depIdDepto")), pfCampo(rsDepa, "depDescDepto"))
                rsFunci.Filter = "(funIdDepto= " & Val(pfCampo(rsDepa, "depIdDepto")) & ")"
                While Not rsFunci.EOF
                    Fu = de.Nodes.Add("F" & Val(pfCampo(rsFunci, "funIdFuncionario")), pfCampo(rsFunci, "funNombre") & " " & pfCampo(rsFunci, "funApePat") & " " & pfCampo(rsFunci, "funApeMat"))
                    rsFunci.MoveNext()
                End While
                rsDepa.MoveNext()
            End While
            ' Only areas and the root are expanded; department nodes stay collapsed.
            ar.Expand()
            rsArea.MoveNext()
        End While
        DT.Expand()


    End Sub
    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click

        Me.Close()
    End Sub

    Private Sub cmdGenerar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGenerar.Click
        pfGenerarPDBs()
    End Sub

    ''' <summary>
    ''' Walks exactly the organization, area, department and official depth built by plCargarArbol;
    ''' nodes at any other depth are not visited.
    ''' </summary>
    Public Sub pfGenerarPDBs()
        Dim bSalir As Boolean
        Dim lngIdFuncionario As Long
        Dim objNDB As New prjPDBxCSVConverter.cConverter
        Dim TNode1 As New TreeNode
        Dim TNode As TreeNode

        Dim clsBienes As New prjNegocios.cBien '' bien
        Dim rsBienes As ADODB.Recordset

        Dim strDatos As String
        rsBienes = clsBienes.pcfBuscarRS(0)
        If rsBienes Is Nothing Then Exit Sub

        For Each TNode1 In Me.trvArbol.Nodes
            For Each TNode In TNode1.Nodes
                For Each TNodeDepto As TreeNode In TNode.Nodes
                    For Each TNode2 As TreeNode In TNodeDepto.Nodes   ' por cada nodo en child(s),
                        If TNode2.Checked = True Then
                            If Strings.Left(TNode2.Name, 1) = "F" Then
                                ' The node Name is the key given at creation, so "F12" yields id
                                ' 12.
                                lngIdFuncionario = Val(Strings.Right(TNode2.Name, Len(TNode2.Name) - 1))
                                ' Assets are matched to the official through bieUbicacion.
                                rsBienes.Filter = "(bieUbicacion=" & lngIdFuncionario & ")"
                                strDatos = ""
                                Do While Not rsBienes.EOF

                                    ' Each asset appends its key, NUL, description, NUL, NUL; key
                                    ' "B1" with description "Silla" adds "B1\0Silla\0\0".
                                    strDatos = strDatos & pfCampo(rsBienes, "bieClave") & vbNullChar   ' id-bien 0pn
                                    strDatos = strDatos & pfCampo(rsBienes, "bieBienDesc") & vbNullChar & vbNullChar ' Descripcion

                                    rsBienes.MoveNext()
                                Loop
                                ' An official with no assets produces no file.
                                If Not strDatos = "" Then
                                    ' Objeto generador de PDBs
                                    objNDB.CreatorID = "INVE"
                                    objNDB.FileType = "DATA"
                                    objNDB.DBName = "BIENES"
                                    ' The file is named after the node's display text, which is
                                    ' the official's full name.
                                    objNDB.pfGuardarPDB("C:\" & TNode2.Text & ".pdb", strDatos) ' aqui se definira el nombre del archivo a guardar
                                End If
                            End If
                        End If
                    Next TNode2
                Next TNodeDepto
            Next TNode
        Next TNode1

    End Sub

    Private Sub trvArbol_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvArbol.AfterCheck
        Dim n_nodo As TreeNode, n_sub As TreeNode

        ' Assigning Checked raises AfterCheck again on each child, so the change spreads through
        ' the whole subtree.
        For Each n_sub In e.Node.Nodes
            n_sub.Checked = e.Node.Checked
        Next

    End Sub

    Private Sub trvArbol_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvArbol.AfterSelect

    End Sub

    Private Sub trvArbol_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvArbol.BeforeCollapse
        ' Only the root has no parent, so the top-level organization node always stays expanded.
        If e.Node.Parent Is Nothing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trvArbol_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvArbol.BeforeExpand

    End Sub
End Class
