''' <summary>
''' Lists materials in a flex grid that has a hidden id column, and lets the user add, edit or
''' delete them from toolbar buttons. plCargarGrid rebuilds the grid from the business object. It is
''' rerun after a delete, and the add dialog calls it after a successful save. Edit opens a dialog
''' filled from the selected row. When the form's Tag is "frmBienes", Enter in the grid passes the
''' selected material back to that form.
''' </summary>
Public Class frmMateriales

    Private Sub frmMateriales_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        plCargarGrid()
    End Sub

    Public Sub plCargarGrid()
        'Carga los materiales en la grid
        Dim objMateriales As New prjNegocios.cMateriales
        Dim rsResultado As ADODB.Recordset
        Dim intFila As Short

        ' Going back to one row clears any earlier load and leaves only the header row.
        grdGrid.Cols = 2
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0

        'Encabezados
        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Material")

        ' A zero width hides the id column, but get_TextMatrix can still read it for edit, delete
        ' and selection.
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, Me.Width * 12)

        rsResultado = objMateriales.pcfBuscarRS()
        ' With no recordset, the grid keeps only its header row.
        If rsResultado Is Nothing Then
            Exit Sub
        End If
        ' There is one header row plus one row per record, so 3 materials give Rows = 4, with data
        ' in rows 1 to 3.
        grdGrid.Rows = rsResultado.RecordCount + 1
        intFila = 1
        With rsResultado
            While Not .EOF
                grdGrid.set_TextMatrix(intFila, 0, Val(pfCampo(rsResultado, "matId")))
                grdGrid.set_TextMatrix(intFila, 1, pfCampo(rsResultado, "matMaterial"))
                intFila = intFila + 1
                .MoveNext()
            End While
        End With
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim frm As New frmMaterialesAgregar

        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing

    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' As in delete, the header row (Val gives 0) has no material to edit.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub
        Dim frmEditar As New frmMaterialesModificar

        frmEditar.txtDescripcion.Tag = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) 'Guardo el id del material
        frmEditar.txtDescripcion.Text = grdGrid.get_TextMatrix(grdGrid.Row, 1) 'Guardo la descripcion del material
        frmEditar.ShowDialog()
        frmEditar.Dispose()
        frmEditar = Nothing
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim ans As MsgBoxResult
        Dim obj As New prjNegocios.cMateriales

        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then
            Exit Sub
        End If
        ' Only No cancels, and the prompt shows the description from column 1.
        ans = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdGrid.get_TextMatrix(grdGrid.Row, 1), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")
        If ans = MsgBoxResult.No Then
            Exit Sub
        End If

        obj.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        obj.pcfEliminar()

        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Materiales")
        ' Reloading removes the deleted material from the grid.
        plCargarGrid()
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' Keys.Enter and Keys.Escape equal 13 and 27, the ASCII codes that keyAscii carries.
        If eventArgs.keyAscii = System.Windows.Forms.Keys.Enter Then
            plRegresaPrevForm()
        End If
        If eventArgs.keyAscii = System.Windows.Forms.Keys.Escape Then
            Close()
        End If
    End Sub

    Public Sub plRegresaPrevForm()
        If Me.Tag = "frmBienes" Then
            ' The material combo on frmBienes is refilled first, so a material added here can be
            ' selected.
            pfCargarComboCat(frmBienes.cboMaterial, eCatalogo.eiMateriales, "")
            pfSelectComboItem(frmBienes.cboMaterial, CLng(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))))
            Close()
        End If
    End Sub

End Class
