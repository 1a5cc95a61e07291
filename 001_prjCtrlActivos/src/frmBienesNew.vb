''' <summary>
''' Form that adds one asset record to tblBien. On load it fills the user, area and brand combo
''' boxes from their catalog tables and shows the tag passed in through SetTag. On save it checks
''' the license key stored in the registry against the value pfLastReg returns for tblBien. It then
''' builds one INSERT from the form fields and closes only when pfExecQuery returns 1. SetTag must
''' be called before the form loads for the tag to appear.
''' </summary>
Public Class frmBienesNew
    Public valtag As String = ""

    ''' <summary>
    ''' Only stores the value; calling it after load does not update txtFTag.
    ''' </summary>
    Public Sub SetTag(ByVal val As String)
        valtag = val
    End Sub
    ''' <summary>
    ''' Maps the key prefix to a limit and passes when the value from pfLastReg does not exceed it.
    ''' For example, with key AF350, 350 passes and 351 fails. ACFIN passes at any value. An
    ''' unrecognized or empty key leaves the limit at 0, so it passes only when pfLastReg returns 0
    ''' or less.
    ''' </summary>
    Function verificarRegistro() As Boolean
        Dim MyKey As String
        Dim Texto2 As String
        Dim Texto As String


        Dim Licencias As Integer
        Dim NoActivos As Integer
        MyKey = GetSetting("ControldeActivos", "General", "NoActivos", "")

        ' Only the first five characters decide the limit.
        Texto2 = Mid(Trim(MyKey), 1, 5)
        Texto = Val(Mid(Trim(MyKey), 6, Len(Trim(MyKey))))
        MyKey = Texto2
        Select Case MyKey

            Case "AF350"
                Licencias = 350
            Case "AF600"
                Licencias = 600
            Case "AFI1K"
                Licencias = 1000
            Case "AFI5K"
                Licencias = 1500
            Case "AF10K"
                Licencias = 10000
            Case "AF20K"
                Licencias = 20000
            Case "AF40K"
                Licencias = 40000
            Case "ACFIN" 'Sin Limite

                Licencias = 12345

        End Select

        ' The limit is compared with the highest id rather than a row count, so gaps in ids still
        ' count toward it.
        NoActivos = pfLastReg("tblBien", "bieIdBien")
        If Trim(MyKey) <> "ACFIN" Then
            If NoActivos > Licencias Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If


    End Function

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim LRetorno As Boolean
        'Valida Licencia para Consr
        LRetorno = verificarRegistro()
        If LRetorno = False Then
            MsgBox("Su licencia no permite mas activos, es necesario que aplie su licencia", MsgBoxStyle.Critical, "Tortebex-Track")
            Exit Sub
        End If
        Dim qbInsert As String
        Dim LIdBien As Integer
        ' The new id is one past the value pfLastReg returns. The same number is written to the
        ' id, to the original code as text, and to bieF_Cons.
        LIdBien = pfLastReg("tblBien", "bieIdBien") + 1
        qbInsert = "INSERT INTO tblBien ("
        qbInsert = qbInsert & "bieIdBien"
        qbInsert = qbInsert & ", bieC_Cons_Original"
        qbInsert = qbInsert & ", bieC_Serie"
        qbInsert = qbInsert & ", bieF_Cons"
        qbInsert = qbInsert & ", bieF_Nombre_Usuario"
        qbInsert = qbInsert & ", bieF_Area"
        qbInsert = qbInsert & ", bieF_Tag"
        qbInsert = qbInsert & ", bieF_Descripcion"
        qbInsert = qbInsert & ", bieF_Marca"
        qbInsert = qbInsert & ") VALUES ("
        qbInsert = qbInsert & LIdBien & ""
        qbInsert = qbInsert & ", '" & LIdBien & "'"
        ' Each text field goes through pfVerifStr before being placed between single quotes.
        qbInsert = qbInsert & ", '" & pfVerifStr(txtCSerie.Text) & "'"
        qbInsert = qbInsert & ", " & Val(LIdBien)
        qbInsert = qbInsert & ", '" & pfVerifStr(cboFUsuario.Text) & "'"
        qbInsert = qbInsert & ", '" & pfVerifStr(cboFArea.Text) & "'"
        qbInsert = qbInsert & ", '" & pfVerifStr(txtFTag.Text) & "'"
        qbInsert = qbInsert & ", '" & pfVerifStr(txtFDescripcion.Text) & "'"
        qbInsert = qbInsert & ", '" & pfVerifStr(cboFMarca.Text) & "'"
        qbInsert = qbInsert & ")"
        ' Any result other than exactly 1 keeps the form open with its input, so the user can
        ' retry.
        If pfExecQuery(qbInsert, Nothing) = 1 Then
            MsgBox("¡Se ha guardado el registro con exito!", MsgBoxStyle.Information, "Norrimex-3000")

            Close()
        Else
            MsgBox("¡Error al Guardar!", MsgBoxStyle.Information, "Tortebex-3000")
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub frmBienesNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call lfCargarCatalogo(cboFUsuario, "funNombre_Usuario", "tblFuncionarios")
        Call lfCargarCatalogo(cboFArea, "areArea", "tblArea")
        Call lfCargarCatalogo(cboFMarca, "marMarca", "tblMarca")
        ' Shows the value stored by SetTag.
        txtFTag.Text = valtag
    End Sub


End Class
