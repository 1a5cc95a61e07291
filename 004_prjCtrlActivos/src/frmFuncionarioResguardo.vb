' Drives a cascading choice of area, department and functionary. Loading fills the area list;
' choosing an area reloads departments and empties functionaries; choosing a department reloads
' functionaries. Each child list is filtered by a number read from the end of the parent item's
' text. Side buttons open catalog forms modally, each tagged with this form's name and with some
' of its own buttons hidden.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmFuncionarioResguardo
	Inherits System.Windows.Forms.Form

    Private Sub cmdCancelar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Private Sub cmdArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArea.Click
        Dim frmaux As frmareas = New prjCtrlActivos.frmareas

        ' Tag carries this form's name into the catalog form being opened.
        frmaux.Tag = "frmFuncionarioResguardo"
        frmaux.cmdDirector.Visible = False
        frmaux.ShowDialog()
        ' ShowDialog returns only after the catalog form closes, and a form shown modally is not
        ' disposed on close, so it is disposed here.
        frmaux.Dispose()
    End Sub

    Private Sub cmdDepartamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDepartamento.Click
        Dim frmaux As frmdepartamentos = New prjCtrlActivos.frmdepartamentos

        frmaux.Tag = "frmFuncionarioResguardo"
        frmaux.cmdArea.Visible = False
        frmaux.cmdFuncionario.Visible = False
        frmaux.ShowDialog()
        frmaux.Dispose()
    End Sub

    Private Sub cmdFuncionario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFuncionario.Click
        Dim frmaux As frmFuncionarios = New prjCtrlActivos.frmFuncionarios

        frmaux.Tag = "frmFuncionarioResguardo"

        frmaux.cmdAreas.Visible = False
        frmaux.cmdDepartamentos.Visible = False
        frmaux.cmdUbicacion.Visible = False
        frmaux.ShowDialog()
        frmaux.Dispose()
    End Sub

    Private Sub frmFuncionarioResguardo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call pfCargarComboCat(Me.cboArea, eCatalogo.eiArea, "")

        ' The lower lists stay empty until a parent item is chosen.
        Me.cboDepartamento.Items.Clear()
        Me.cboFuncionario.Items.Clear()
    End Sub

    Private Sub cboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboArea.SelectedIndexChanged

        ' With no item selected there is no key to read, so nothing is reloaded.
        If Me.cboArea.SelectedItem Is Nothing Then Exit Sub

        ' The key is the last five characters of the item text. For example, text ending in
        ' "00012" gives 12, and Val gives 0 if those characters do not start with digits.
        ' Functionaries are cleared so none from the previous department remain.
        Call pfCargarComboCat(Me.cboDepartamento, eCatalogo.eiDepartamentos, Val(VB.Right(Me.cboArea.SelectedItem, 5)))
        Me.cboFuncionario.Items.Clear()

    End Sub

    Private Sub cboDepartamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartamento.SelectedIndexChanged
        If Me.cboDepartamento.SelectedItem Is Nothing Then Exit Sub
        ' Uses the same five-character key rule as the area list, applied to the department item.
        Call pfCargarComboCat(Me.cboFuncionario, eCatalogo.eiFuncionarios, Val(VB.Right(Me.cboDepartamento.SelectedItem, 5)))
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

    End Sub
End Class
