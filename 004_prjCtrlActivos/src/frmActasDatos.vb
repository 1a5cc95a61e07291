' Shows and edits a single acta. plLimpiarControles resets the fields and fills the person and
' type combos from catalogs, and plCargarActa then reads the record through prjNegocios.cActas and
' picks combo entries by item data. Since selection only searches items that are already loaded,
' the clear step has to run before a load. Saving copies every control back into a cActas object,
' calls pcfModificar, and refreshes the form named in strMotherForm. Choosing a person in a combo
' fills the matching cargo box from that person's funPuesto.
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class frmActasDatos

    ''' <summary>
    ''' Set by the caller and compared as an exact, case-sensitive string after saving, so it must
    ''' match one of the names tested in plGuardar.
    ''' </summary>
    Public strMotherForm As String

    Private Sub frmActasDatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Returns without changing anything when no recordset or no row comes back. Both the issuing
    ''' and receiving combos end up disabled whatever the type, and type 1 also locks txtCargo2.
    ''' </summary>
    Public Sub plCargarActa(ByVal plngIdActa As Long)
        Dim oActa As New prjNegocios.cActas
        Dim rs As ADODB.Recordset

        With oActa
            .IdActa = plngIdActa
            rs = .pcfBuscarRS(plngIdActa)
        End With

        If rs Is Nothing Then Exit Sub
        If rs.EOF Then Exit Sub

        Me.lblIdActa.Text = pfCampo(rs, "actidActa")
        Me.lblIdResguardo.Text = pfCampo(rs, "actIdResguardo")
        Me.lblIdAuditoria.Text = pfCampo(rs, "actIdAuditoria")
        Me.txtFolio.Text = pfCampo(rs, "actFolio")
        Me.dtFecha.Value = pfCampo(rs, "actFecha")
        Me.dtHora1.Value = pfCampo(rs, "actHora1")
        Me.dtHora2.Value = pfCampo(rs, "actHora2")
        ' Selecting combo items fires their SelectedIndexChanged handlers, which overwrite lblTipo
        ' and the cargo boxes. The stored cargo values are assigned after these selections so that
        ' the saved text wins over the looked-up puesto.
        plSelectComboItem(Me.cboTipoActa, pfCampo(rs, "actTipo"))
        plSelectComboItem(Me.cboFunc, pfCampo(rs, "actIdFunc"))
        plSelectComboItem(Me.cboFuncRecibe, pfCampo(rs, "actIdFuncRecibe"))
        plSelectComboItem(Me.cboFuncTestigo1, pfCampo(rs, "actIdFuncTestigo1"))
        plSelectComboItem(Me.cboFuncTestigo2, pfCampo(rs, "actIdFuncTestigo2"))
        Me.txtCargo1.Text = pfCampo(rs, "actCargo1")
        Me.txtCargo2.Text = pfCampo(rs, "actCargo2")
        Me.txtCargo3.Text = pfCampo(rs, "actCargo3")
        Me.txtCargo4.Text = pfCampo(rs, "actCargo4")
        Me.txtDeclaracion1.Text = pfCampo(rs, "actDeclaracion1")
        Me.txtDeclaracion2.Text = pfCampo(rs, "actDeclaracion2")
        Me.txtDeclaracion3.Text = pfCampo(rs, "actDeclaracion3")
        ' This reads the type that was just selected above. If no item matched, it reads whatever
        ' selection the combo already had.
        If pfItemData(Me.cboTipoActa) = 1 Then
            Me.cboFuncRecibe.Enabled = False
            Me.txtCargo2.Enabled = False
        End If
        Me.cboFunc.Enabled = False
        Me.cboFuncRecibe.Enabled = False
    End Sub

    ''' <summary>
    ''' Does a linear scan for the first item whose item data equals the id. If nothing matches, the
    ''' combo keeps its current selection.
    ''' </summary>
    Private Sub plSelectComboItem(ByVal pcboCombo As ComboBox, ByVal plngId As Long)
        Dim lngIndex As Long
        For lngIndex = 0 To pcboCombo.Items.Count - 1
            Debug.Print(GetItemData(pcboCombo, lngIndex))
            If GetItemData(pcboCombo, lngIndex) = plngId Then
                pcboCombo.SelectedIndex = lngIndex
                Exit Sub
            End If
        Next
    End Sub

    Public Sub plLimpiarControles()
        Me.lblIdActa.Text = ""
        Me.lblIdResguardo.Text = ""
        Me.lblIdAuditoria.Text = ""
        Me.txtFolio.Text = ""
        Me.dtFecha.Value = Now
        ' Builds a string of today's short date plus midnight, which is converted implicitly to a
        ' Date for the picker.
        Me.dtHora1.Value = FormatDateTime(Now, DateFormat.ShortDate) & " 00:00:00"
        Me.dtHora2.Value = FormatDateTime(Now, DateFormat.ShortDate) & " 00:00:00"
        ' These catalog loads supply the items that plSelectComboItem later searches. Reloading
        ' also clears any previous selection.
        pfCargarComboCat(Me.cboFunc, eCatalogo.eiFuncionariosEx, "")
        pfCargarComboCat(Me.cboFuncRecibe, eCatalogo.eiFuncionariosEx, "")
        pfCargarComboCat(Me.cboFuncTestigo1, eCatalogo.eiFuncionariosEx, "")
        pfCargarComboCat(Me.cboFuncTestigo2, eCatalogo.eiFuncionariosEx, "")
        pfCargarComboCat(Me.cboTipoActa, eCatalogo.eiTipoActa, "")
        Me.txtCargo1.Text = ""
        Me.txtCargo2.Text = ""
        Me.txtCargo3.Text = ""
        Me.txtCargo4.Text = ""
        Me.txtDeclaracion1.Text = ""
        Me.txtDeclaracion2.Text = ""
        Me.txtDeclaracion3.Text = ""
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Me.Cursor = Cursors.WaitCursor
        plGuardar()
        Me.Cursor = Cursors.Default
        ' The export separator and button are revealed after every save click, even when plGuardar
        ' stopped at its check.
        Me.tsbSep1.Visible = True
        Me.tsbExportar.Visible = True
    End Sub

    Private Sub plGuardar()
        ' A type with item data 0 needs a receiving person. Other types skip this check.
        If GetItemData(Me.cboTipoActa, Me.cboTipoActa.SelectedIndex) = 0 Then
            If Me.cboFuncRecibe.SelectedItem Is Nothing Then
                MsgBox("No indicó el funcionario que recibe el resguardo.", MsgBoxStyle.Exclamation, "Actas")
                Me.cboFuncRecibe.Focus()
                Exit Sub
            End If
        End If
        Dim oActa As New prjNegocios.cActas
        With oActa
            ' The label texts are converted implicitly to the id properties. An empty lblIdActa
            ' comes from plLimpiarControles without a later load.
            .IdActa = Me.lblIdActa.Text
            .IdResguardo = Me.lblIdResguardo.Text
            .IdAuditoria = Me.lblIdAuditoria.Text
            .Tipo = pfItemData(Me.cboTipoActa)
            .Folio = Me.txtFolio.Text
            .Fecha = Me.dtFecha.Value
            .Hora1 = Me.dtHora1.Value
            .Hora2 = Me.dtHora2.Value
            .IdFunc = pfItemData(Me.cboFunc)
            ' The receiver is stored as 0 unless the type is 0, so a person chosen earlier is
            ' dropped for other types.
            .IdFuncRecibe = 0
            If pfItemData(Me.cboTipoActa) = 0 Then
                .IdFuncRecibe = pfItemData(Me.cboFuncRecibe)
            End If
            .IdFuncTestigo1 = pfItemData(Me.cboFuncTestigo1)
            .IdFuncTestigo2 = pfItemData(Me.cboFuncTestigo2)
            .Cargo1 = Me.txtCargo1.Text
            .Cargo2 = Me.txtCargo2.Text
            .Cargo3 = Me.txtCargo3.Text
            .Cargo4 = Me.txtCargo4.Text
            .Declaracion1 = Me.txtDeclaracion1.Text
            .Declaracion2 = Me.txtDeclaracion2.Text
            .Declaracion3 = Me.txtDeclaracion3.Text
            .pcfModificar()
        End With
        MsgBox("Se ha guardado el acta exitosamente.", MsgBoxStyle.Information, "Operacion Exitosa")
        ' Reloads the parent list through the default instance of frmactasporfuncionario, using
        ' whatever person is selected there.
        If strMotherForm = "frmactasporfuncionario" Then
            frmactasporfuncionario.plCargarActas(pfItemData(frmactasporfuncionario.cboFuncionarios))
        ElseIf strMotherForm = "frmRecepcionDeResguardo" Then
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ' Val turns an empty or non-numeric label into 0, which means no acta is loaded and there
        ' is nothing to reload.
        If Val(Me.lblIdActa.Text) = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        plCargarActa(Val(Me.lblIdActa.Text))
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboTipoActa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipoActa.SelectedIndexChanged
        Me.lblTipo.Text = "Acta de " & Me.cboTipoActa.Text
    End Sub

    Private Sub cboFunc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFunc.SelectedIndexChanged
        ' Each person combo overwrites its own cargo box with that person's puesto, or with an
        ' empty string if the lookup finds nothing.
        Me.txtCargo1.Text = plCargoFunc(pfItemData(Me.cboFunc))
    End Sub

    Private Sub cboFuncRecibe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncRecibe.SelectedIndexChanged
        Me.txtCargo2.Text = plCargoFunc(pfItemData(Me.cboFuncRecibe))
    End Sub

    Private Sub cboFuncTestigo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncTestigo1.SelectedIndexChanged
        Me.txtCargo3.Text = plCargoFunc(pfItemData(Me.cboFuncTestigo1))
    End Sub

    Private Sub cboFuncTestigo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncTestigo2.SelectedIndexChanged
        Me.txtCargo4.Text = plCargoFunc(pfItemData(Me.cboFuncTestigo2))
    End Sub

    ''' <summary>
    ''' Returns an empty string when the lookup yields no recordset or no row.
    ''' </summary>
    Private Function plCargoFunc(ByVal plngIdFunc As Long) As String
        Dim oFunc As New prjNegocios.cFuncionarios
        Dim rs As ADODB.Recordset

        rs = oFunc.pcfBuscarRS(plngIdFunc)
        If rs Is Nothing Then Return ""
        If rs.EOF Then Return ""
        Return pfCampo(rs, "funPuesto")
    End Function

    Private Sub tsbExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportar.Click
        Me.Cursor = Cursors.WaitCursor
        ' Prints the acta whose id is shown in the label. Val gives 0 when the label is empty.
        pfImprimirActa(Val(Me.lblIdActa.Text))
        Me.Cursor = Cursors.Default
    End Sub

End Class
