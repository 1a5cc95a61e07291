' Shows the rows of tblPermisos as a two-level checkbox tree, pre-checks the IDs listed in the
' slash-separated ppPermisos string on load, and writes the checked IDs back into ppPermisos when
' the user accepts. A name such as "Group - Item" becomes a child of the top-level node whose text
' is Group. Checking a parent cascades to its children only after loading, because
' ppCheckarSubNodos is set true at the end of the load handler. Other buttons pass a permission
' string through the PermisoCopia setting, save it to tblPerfiles and to per-profile settings, and
' close the form with DialogResult.Retry.
Imports System.Windows.Forms.DialogResult
Public Class frmPermisosEx

    ''' <summary>
    ''' Holds perId values joined by "/", e.g. "3/7/12". It is read once on load and replaced by the
    ''' accept, copy and profile buttons.
    ''' </summary>
    Private mvarppPermisos As String = ""
    Public Property ppPermisos() As String
        Get
            Return mvarppPermisos
        End Get
        Set(ByVal Value As String)
            mvarppPermisos = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts False so that the initial checks made while loading do not cascade into child nodes.
    ''' </summary>
    Private mvarppCheckarSubNodos As Boolean
    Public Property ppCheckarSubNodos() As Boolean
        Get
            Return mvarppCheckarSubNodos
        End Get
        Set(ByVal Value As Boolean)
            mvarppCheckarSubNodos = Value
        End Set
    End Property

    Private Sub lfCargarNodos()
        Dim dts As DataSet
        Dim dtr As DataRow
        Dim tnd As TreeNode
        Dim strGrupo As String
        Dim strTexto As String
        Dim strID As String

        trvPermisos.Nodes.Clear()

        ' Rows arrive in orden order. A child row whose group node has not been added yet is
        ' dropped, because only existing top-level nodes are searched. Group rows must therefore
        ' sort before their items.
        dts = pfExecQuerySelect("SELECT * FROM tblPermisos ORDER By orden ASC ", Nothing)
        If Not dts Is Nothing Then
            For Each dtr In dts.Tables(0).Rows
                strTexto = dtr("perNombre").ToString.Trim
                strID = dtr("perId").ToString.Trim

                ' Only the first dash splits the name. "Reportes - Activos" gives group "Reportes"
                ' and child "Activos", and "A - B - C" gives group "A" and child "B - C".
                If InStr(strTexto, "-") > 0 Then
                    strGrupo = Strings.Left(strTexto, InStr(strTexto, "-") - 1).Trim
                    strTexto = Mid(strTexto, InStr(strTexto, "-") + 1).Trim

                    ' Only top-level nodes are compared, so the tree is never deeper than two
                    ' levels. If two groups share a name, the first one gets the child.
                    For Each tnd In trvPermisos.Nodes
                        If tnd.Text = strGrupo Then
                            tnd.Nodes.Add(strTexto).Tag = strID
                            Exit For
                        End If
                    Next
                Else
                    trvPermisos.Nodes.Add(strTexto).Tag = strID
                End If
            Next
        End If
    End Sub

    Private Function lfObtenerCadenaPermisos() As String
        Dim strPermisos As String = ""

        ' Walks each top-level node and then its direct children, in tree order. A checked parent
        ' with tag 1 and a checked child with tag 4 give "1/4".
        For Each tndNivel0 As TreeNode In trvPermisos.Nodes
            If tndNivel0.Checked Then
                strPermisos += tndNivel0.Tag & "/"
            End If

            For Each tndNivel1 As TreeNode In tndNivel0.Nodes
                If tndNivel1.Checked Then
                    strPermisos += tndNivel1.Tag & "/"
                End If
            Next
        Next

        ' Strips the trailing separator. If nothing is checked, the result stays an empty string.
        If Strings.Right(strPermisos, 1) = "/" Then
            strPermisos = Strings.Left(strPermisos, Len(strPermisos) - 1)
        End If

        lfObtenerCadenaPermisos = strPermisos
    End Function

    Private Sub lfChecarNodo(ByVal pNodes As TreeNodeCollection, ByVal pbolCheck As Boolean)
        Dim tnd As TreeNode

        ' Sets only the direct children. Each change raises AfterCheck, which cascades further
        ' while ppCheckarSubNodos is True.
        For Each tnd In pNodes
            tnd.Checked = pbolCheck
        Next
    End Sub

    Private Sub lfChecarNodosCadenaPermisos(ByVal pstrPermisos As String)
        Dim astrTexto() As String
        Dim aintIndice As Integer

        ' Val reads the leading number of each piece, so an entry such as "12x" is taken as 12.
        astrTexto = Split(pstrPermisos, "/")

        For aintIndice = 0 To UBound(astrTexto) Step 1
            ' Each ID checks only the first node with that tag found in a depth-first search.
            lfChecarNodoXTag(trvPermisos.Nodes, Val(astrTexto(aintIndice)), True)
        Next

        ' Scrolls back to the top after the expansions made by the matches.
        If trvPermisos.Nodes.Count > 0 Then
            trvPermisos.Nodes(0).EnsureVisible()
        End If
    End Sub

    ''' <summary>
    ''' Searches depth-first and stops at the first node whose tag equals pintTag by numeric value,
    ''' so tag "07" matches 7. A matching node's own children are not searched. It expands the match
    ''' and its parent so the checked item is visible.
    ''' </summary>
    Private Function lfChecarNodoXTag(ByVal pNodes As TreeNodeCollection, ByVal pintTag As Integer, ByVal pbolChecked As Boolean) As Boolean
        Dim aboolExito As Boolean = False

        For Each tnd As TreeNode In pNodes
            If Val(tnd.Tag) = pintTag Then
                tnd.Checked = pbolChecked
                tnd.Expand()
                If tnd.Parent Is Nothing = False Then
                    tnd.Parent.Expand()
                End If

                aboolExito = True
                Exit For
            ElseIf tnd.Nodes.Count > 0 Then
                aboolExito = lfChecarNodoXTag(tnd.Nodes, pintTag, pbolChecked)

                If aboolExito Then
                    Exit For
                End If
            End If
        Next

        Return aboolExito
    End Function

    ''' <summary>
    ''' The order matters: build the tree, apply the saved checks without cascading, then turn on
    ''' cascading for the user's clicks.
    ''' </summary>
    Private Sub frmPermisosEx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        lfCargarNodos()
        lfChecarNodosCadenaPermisos(ppPermisos)
        ppCheckarSubNodos = True

    End Sub

    Private Sub trvPermisos_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvPermisos.AfterCheck
        ' Leaf nodes are skipped. A parent pushes its new state to all of its children.
        If (e.Node.Nodes.Count <> 0) AndAlso ppCheckarSubNodos Then
            Call lfChecarNodo(e.Node.Nodes, e.Node.Checked)
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' ppPermisos is rebuilt from the tree after DialogResult is set. The caller reads it once
        ' the dialog has closed.
        Me.DialogResult = OK
        ppPermisos = lfObtenerCadenaPermisos()
        Me.Close()
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        ' Changes only the top-level nodes. Their children follow through AfterCheck, because
        ' cascading is on once loading has finished.
        Call lfChecarNodo(trvPermisos.Nodes, chkSelectAll.Checked)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Stores the current selection under PermisoCopia in the application settings of
        ' "ControldeActivos".
        ppPermisos = lfObtenerCadenaPermisos()
        SaveSetting("ControldeActivos", "General", "PermisoCopia", ppPermisos)
        MessageBox.Show("Permiso Copiado")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reads the copied string into ppPermisos and closes with Retry. The tree is not rebuilt
        ' here, so applying the string is left to whoever opened the form.
        ppPermisos = GetSetting("ControldeActivos", "General", "PermisoCopia")
        Try
            Me.DialogResult = DialogResult.Retry
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' The database update runs before the profile name is checked against the known names; an error
    ''' from it is shown and stops the save. pp only controls which message is shown.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim pp As Integer = 0
        If cboperfil.Text.Length <= 0 Then
            MessageBox.Show("Seleccione una opción del combo")
            Exit Sub
        End If
        'Graba perfil

        ppPermisos = lfObtenerCadenaPermisos()
        Dim usu As String
        Try
            Dim fhoy As String
            fhoy = pfFechaSQL(Date.Now)
            usu = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")
            Dim strResult As String = ""
            ' Single quotes are doubled to build the SQL literals. The name is compared untrimmed,
            ' unlike the read in Button4.
            strResult = pfExecQuery("UPDATE tblPerfiles set Perfil  = '" & Replace(ppPermisos, "'", "''") & "' where Nombre = '" & Replace(cboperfil.Text, "'", "''") & "'", Nothing)

        Catch ex As Exception
            MessageBox.Show("Perfil no guardado: " & ex.Message)
            Exit Sub
        End Try

        ' These are substring tests, not exact matches. A name containing several keywords is
        ' saved under each matching setting, and each block rebuilds the same string from the
        ' tree.
        If cboperfil.Text.Contains("ADMIN") = True Then
            ppPermisos = lfObtenerCadenaPermisos()
            SaveSetting("ControldeActivos", "General", "PermisoAdmin", ppPermisos)
            pp = 1
        End If
        If cboperfil.Text.Contains("GEREN") = True Then
            ppPermisos = lfObtenerCadenaPermisos()
            SaveSetting("ControldeActivos", "General", "PermisoGerente", ppPermisos)
            pp = 1
        End If
        If cboperfil.Text.Contains("JEFE") = True Then
            ppPermisos = lfObtenerCadenaPermisos()
            SaveSetting("ControldeActivos", "General", "PermisoJefe", ppPermisos)
            pp = 1
        End If
        If cboperfil.Text.Contains("VISUA") = True Then
            ppPermisos = lfObtenerCadenaPermisos()
            SaveSetting("ControldeActivos", "General", "PermisoVisualizar", ppPermisos)
            pp = 1
        End If
        If pp = 0 Then
            MessageBox.Show("No ha seleccionado una ipción correcta de la lista")
            Exit Sub
        End If
        MessageBox.Show("Perfil Guardado")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If cboperfil.Text.Length <= 0 Then
            MessageBox.Show("No ha seleccionado la opción del combo")
            Exit Sub
        End If
        ' Whatever these keyword blocks write is replaced below, because the database value is
        ' always assigned to ppPermisos and PermisoCopia afterward.
        If cboperfil.Text.Contains("ADMIN") = True Then
            ppPermisos = GetSetting("ControldeActivos", "General", "PermisoAdmin")
            SaveSetting("ControldeActivos", "General", "PermisoCopia", ppPermisos)

        End If
        If cboperfil.Text.Contains("GERENT") = True Then
            ppPermisos = GetSetting("ControldeActivos", "General", "PermisoGerente")
            SaveSetting("ControldeActivos", "General", "PermisoCopia", ppPermisos)
        End If
        If cboperfil.Text.Contains("JEFE") = True Then
            ppPermisos = GetSetting("ControldeActivos", "General", "PermisoJefe")
            SaveSetting("ControldeActivos", "General", "PermisoCopia", ppPermisos)
        End If
        If cboperfil.Text.Contains("VISUAL") = True Then
            ppPermisos = GetSetting("ControldeActivos", "General", "PermisoVisualizar")
            SaveSetting("ControldeActivos", "General", "PermisoCopia", ppPermisos)
        End If
        'Si se elige desde la base lee de la base
        Dim str As String = ""
        ' Reads the Perfil column for the trimmed profile name.
        str = getdato("Select Perfil from tblPerfiles where Nombre  = '" & Replace(cboperfil.Text.Trim, "'", "''") & "'", "Perfil")

        ppPermisos = str
        SaveSetting("ControldeActivos", "General", "PermisoCopia", ppPermisos)
        Try
            ' As with the paste button, the form closes with Retry and ppPermisos holds the string
            ' that was read.
            Me.DialogResult = DialogResult.Retry
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

End Class
