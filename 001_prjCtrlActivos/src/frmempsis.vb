''' <summary>
''' Lets the user pick a systems staff member and assign them a set of assets under one new custody
''' record. On OK, a record is inserted and its generated id becomes the folio. The staff member's
''' details are then written onto tblBien. One detail row is added per asset id in ids, and the
''' caller's grid is reloaded.
''' </summary>
Public Class frmempsis
    ''' <summary>
    ''' Appended as-is after the SET list of the tblBien update, so it supplies the clause that
    ''' chooses which rows change.
    ''' </summary>
    Public datos As String = ""
    ''' <summary>
    ''' Pipe-separated asset ids. The trailing pipe is trimmed, so "5|9|" yields 5 and 9.
    ''' </summary>
    Public ids As String = ""
    Private Sub frmempsis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfCargarCatalogoID2(Me.cboFuncionarios, "funId", "funNombre_Usuario", "Select * from tblFuncSistemas")

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim fecha As String = pfFechaSQL(Now.ToString())
        ' The output clause returns the new Id_Resguardo, which serves as the folio in both the
        ' update and the detail rows.
        Dim idres As String = getdato("insert into tblresguardos_sis(Fecha_ini,Firmado,Activo) output inserted.Id_Resguardo as dato values(" & fecha & ",0,1)", "dato")
        ' The row comes back joined by "|", so fs(0) to fs(3) follow the select order: name, post,
        ' employee number, extension.
        Dim fs = getdatos2("select [funNombre_Usuario],[funPuesto],[funNo_Empleado],[funExtension],fun_mail from tblFuncSistemas where funId = " & Me.cboFuncionarios.SelectedValue.ToString, 5).Split("|")
        pfExecQuery("update tblBien set  " & vbNewLine & _
                    "bieF_Nombre_Usuario = '" & fs(0).Replace("'", "''") & "', " & vbNewLine & _
                    "bieF_Puesto = '" & fs(1).Replace("'", "''") & "' , " & vbNewLine & _
                    "bieF_No_Empleado = '" & fs(2).Replace("'", "''") & "', " & vbNewLine & _
                    "bieF_No_Extension = '" & fs(3).Replace("'", "''") & "', " & vbNewLine & _
                    "bieF_No_Folio_Resguardo = '" & idres & "'" & vbNewLine & _
                    datos)

        Dim x As Integer = 0
        Dim idu As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        Dim bs() As String = Me.ids.TrimEnd("|"c).Split("|")
        For x = 0 To bs.Length - 1
            ' Val turns a non-numeric user id into 0.
            pfExecQuery("insert into tblDetalles_Res(idbien,idfolio,iscancelado,idgen)values(" & bs(x) & "," & idres & ",0," & Val(idu).ToString & ")")
        Next
        MessageBox.Show("Asignados con éxito")
        Me.Cursor = Cursors.WaitCursor
        ' Reloaded before closing so the new assignment appears.
        frmResguardosSistemas.cargagrid()
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub
End Class
