''' <summary>
''' Lets the user choose filter values from six combo boxes and hands them to
''' frmCrearCatalogoMobile, writing into its shared fields, before closing. ChKTodo starts checked
''' on load, and choosing a value in any combo unchecks it. Accepting sets vbFTodo to match ChKTodo,
''' while Button1 always sets it True. CheckBox1 is cleared on load and set only by btnCancelar, so
''' after the form closes it is True only when the form was closed through that button.
''' </summary>
Public Class frmBienesSelec
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' CheckBox1 is marked as the record of a cancel, and no frmCrearCatalogoMobile field is
        ' written on this path.
        CheckBox1.Checked = True
        Me.Close()
    End Sub

    Private Sub frmBienesSelec_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Each combo box is passed to lfCargarCatalogo together with a column name and a table
        ' name, in the same order as the six fields later copied out.
        Call lfCargarCatalogo(Me.cboFClaveRegion, "creClaveRegion", "tblClaveRegion")
        Call lfCargarCatalogo(Me.cboFEmpresa, "empEmpresa", "tblEmpresa")
        Call lfCargarCatalogo(Me.cboFTEqpmto, "TipoEqmto", "tblTipoEqpmto")
        Call lfCargarCatalogo(Me.cboFCActivo, "cacClaseActivo", "tblClaseActivo")
        Call lfCargarCatalogo(Me.cboFUbicacion, "ubiUbicacion", "tblUbicacion")
        Call lfCargarCatalogo(Me.cboFArea, "areArea", "tblArea")

        ' These run after all six catalogs are loaded, so if loading raises SelectedIndexChanged
        ' and unchecks ChKTodo, "all" mode is set back on here and the cancel marker is cleared.
        Me.ChKTodo.Checked = True
        Me.CheckBox1.Checked = False


    End Sub
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        ' Both branches copy the six combo texts into frmCrearCatalogoMobile. Only the checked
        ' branch first writes a space into each box's SelectedText, and vbFTodo records which
        ' branch ran.
        If Me.ChKTodo.Checked = True Then
            Me.cboFClaveRegion.SelectedText = " "
            Me.cboFEmpresa.SelectedText = " "
            Me.cboFTEqpmto.SelectedText = " "
            Me.cboFCActivo.SelectedText = " "
            Me.cboFUbicacion.SelectedText = " "
            Me.cboFArea.SelectedText = " "

            frmCrearCatalogoMobile.vbFEmpresa = Me.cboFEmpresa.Text
            frmCrearCatalogoMobile.vbFRegion = Me.cboFClaveRegion.Text
            frmCrearCatalogoMobile.vbFUbicacion = Me.cboFUbicacion.Text
            frmCrearCatalogoMobile.vbFArea = Me.cboFArea.Text
            frmCrearCatalogoMobile.vbFClaseActivo = Me.cboFCActivo.Text
            frmCrearCatalogoMobile.vbFTipoEqpmto = Me.cboFTEqpmto.Text

            frmCrearCatalogoMobile.vbFTodo = True

        Else

            frmCrearCatalogoMobile.vbFEmpresa = Me.cboFEmpresa.Text
            frmCrearCatalogoMobile.vbFRegion = Me.cboFClaveRegion.Text
            frmCrearCatalogoMobile.vbFUbicacion = Me.cboFUbicacion.Text
            frmCrearCatalogoMobile.vbFArea = Me.cboFArea.Text
            frmCrearCatalogoMobile.vbFClaseActivo = Me.cboFCActivo.Text
            frmCrearCatalogoMobile.vbFTipoEqpmto = Me.cboFTEqpmto.Text

            frmCrearCatalogoMobile.vbFTodo = False

        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Choosing a value in any of the six combos turns off "all" mode, so cmdAceptar then sends
    ''' vbFTodo False unless ChKTodo is checked again.
    ''' </summary>
    Private Sub cboFClaveRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFClaveRegion.SelectedIndexChanged
        Me.ChKTodo.Checked = False
    End Sub

    Private Sub cboFEmpresa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFEmpresa.SelectedIndexChanged
        Me.ChKTodo.Checked = False

    End Sub

    Private Sub cboFArea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFArea.SelectedIndexChanged
        Me.ChKTodo.Checked = False
    End Sub
    Private Sub cboFUbicacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFUbicacion.SelectedIndexChanged
        Me.ChKTodo.Checked = False
    End Sub

    Private Sub cboFCActivo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFCActivo.SelectedIndexChanged
        Me.ChKTodo.Checked = False
    End Sub

    Private Sub cboFTEqpmto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFTEqpmto.SelectedIndexChanged
        Me.ChKTodo.Checked = False
    End Sub

    Private Sub ChKTodo_CheckedChanged(sender As Object, e As EventArgs) Handles ChKTodo.CheckedChanged
    End Sub

    ''' <summary>
    ''' This does the same as the checked branch of cmdAceptar but sets ChKTodo first, so the result
    ''' does not depend on the checkbox state.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.ChKTodo.Checked = True
        Me.cboFClaveRegion.SelectedText = " "
        Me.cboFEmpresa.SelectedText = " "
        Me.cboFTEqpmto.SelectedText = " "
        Me.cboFCActivo.SelectedText = " "
        Me.cboFUbicacion.SelectedText = " "
        Me.cboFArea.SelectedText = " "

        frmCrearCatalogoMobile.vbFEmpresa = Me.cboFEmpresa.Text
        frmCrearCatalogoMobile.vbFRegion = Me.cboFClaveRegion.Text
        frmCrearCatalogoMobile.vbFUbicacion = Me.cboFUbicacion.Text
        frmCrearCatalogoMobile.vbFArea = Me.cboFArea.Text
        frmCrearCatalogoMobile.vbFClaseActivo = Me.cboFCActivo.Text
        frmCrearCatalogoMobile.vbFTipoEqpmto = Me.cboFTEqpmto.Text
        frmCrearCatalogoMobile.vbFTodo = True
        Me.Close()

    End Sub
End Class
