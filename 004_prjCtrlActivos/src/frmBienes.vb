' Manages the list of assets (bienes): filter combos above an MSFlexGrid, an editing panel, and
' toolbar buttons for new, edit, save, cancel, delete and custodian assignment. Load fills the
' catalog combos through pfCargarComboCat and leaves the editing controls disabled. Grid selection
' drives the rest: column 0 holds the record id passed to plCargarItem, cBien or the custodian
' dialog, and column 7 holds the availability mark that decides what may be deleted or assigned.
' The Winsock control reads a key from the system's configured reader and places it in txtClave.
Option Strict Off
Option Explicit On

Imports AxMSFlexGridLib
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmBienes
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' The search text goes to the dialog's plCargarGrid before the dialog is shown modally.
    ''' Pressing Enter in txtBusqueda also runs this handler.
    ''' </summary>
    Private Sub cmdBusqueda_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBusqueda.Click
        Dim lFrmBusqueda As frmBusquedaBienes
        lFrmBusqueda = New frmBusquedaBienes

        lFrmBusqueda.plCargarGrid(txtBusqueda.Text)
        lFrmBusqueda.ShowDialog()
        lFrmBusqueda.Dispose()
    End Sub

    ''' <summary>
    ''' Each catalog dialog gets Tag "frmBienes" and is disposed after ShowDialog returns, because
    ''' closing a modal form does not dispose it.
    ''' </summary>
    Private Sub cmdCategoria_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCategoria.Click
        Dim lfrmCategoria As frmcategoriadebienes
        lfrmCategoria = New frmcategoriadebienes
        lfrmCategoria.Tag = "frmBienes"
        lfrmCategoria.ShowDialog()
        lfrmCategoria.Dispose()
    End Sub

    Private Sub cmdCatMarca_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCatMarca.Click
        Dim lfrmMarca As frmmarcas
        lfrmMarca = New frmmarcas
        lfrmMarca.Tag = "frmBienes"
        lfrmMarca.ShowDialog()
        lfrmMarca.Dispose()

        ' Re-runs the category handler so cboMarca is refilled for the current category once the
        ' brand dialog closes.
        cboCategoria_SelectedIndexChanged(eventSender, eventArgs)
    End Sub

    Private Sub cmdCatEstado_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCatEstado.Click
        Dim lfrmEstado As frmEstadodeBienes
        lfrmEstado = New frmEstadodeBienes
        lfrmEstado.Tag = "frmBienes"
        lfrmEstado.ShowDialog()
        lfrmEstado.Dispose()
    End Sub

    Private Sub frmBienes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        cboCategoBienes.Items.Insert(0, "Todas las categorias")
        cboFiltroEstado.Items.Insert(0, "Todas los estados")

        cboDisponibles.Items.Add("Todos los registros")
        cboDisponibles.Items.Add("Disponibles")
        cboDisponibles.Items.Add("No Disponibles")
        cboDisponibles.SelectedItem = cboDisponibles.Items(0)

        ' Val returns 0 for empty or non-numeric text, so only a positive id in lblId skips the
        ' combo loading and control setup below.
        If Val(lblId.Text) > 0 Then
            Exit Sub
        End If

        ' Editing controls stay disabled until tsbNuevo, tsbModificar or a grid double-click
        ' enables them.
        plHabilitarControles(False)

        'carga de combos para el nuevo//////////////////////////////////////////////
        '////////// cargando categoria en el combo correspondiente////////////////
        Call pfCargarComboCat(cboCategoria, eCatalogo.eiCategoriaBien, "")
        ' Each filter combo gets an "all" entry at index 0 that is selected by default. The filter
        ' handlers ignore these changes because the form is not yet Visible during Load.
        Call pfCargarComboCat(cboCategoBienes, eCatalogo.eiCategoriaBien, "")
        cboCategoBienes.Items.Insert(0, "Todas las categorias")
        cboCategoBienes.SelectedItem = cboCategoBienes.Items(0)

        '////////// cargando estados en el combo correspondiente////////////////
        Call pfCargarComboCat(cboEstado, eCatalogo.eiEstado, "")
        Call pfCargarComboCat(cboFiltroEstado, eCatalogo.eiEstado, "")
        cboFiltroEstado.Items.Insert(0, "Todos los estados")
        cboFiltroEstado.SelectedItem = cboFiltroEstado.Items(0)

        '/////////////////// grantia items //////////////////////
        cboGarantia.Items.Clear()
        cboGarantia.Items.Add("Si")
        cboGarantia.Items.Add("No")

        '/////////////////cargando empleados resguardos //////////
        Call pfCargarComboCat(cboEmpleado, eCatalogo.eiEmpleadosResguardos, "")
        ' Index 0 ("No Asignar") is the default employee choice.
        cboEmpleado.Items.Insert(0, "No Asignar")
        cboEmpleado.SelectedItem = cboEmpleado.Items(0)

        '///'//////////////Cargando ubicaciones ///////////////////
        Call pfCargarComboCat(cboUbicacion, eCatalogo.eiUbicacion, "")
        Call pfCargarComboCat(cboColor, eCatalogo.eiColores, "")
        Call pfCargarComboCat(cboMaterial, eCatalogo.eiMateriales, "")

        chkDatosContables.Checked = False
        ' The handler is called directly because setting Checked to a value it already holds
        ' raises no CheckedChanged event, and the layout still has to be applied.
        chkDatosContables_CheckedChanged(eventSender, eventArgs)

        cboStatusActivo.Items.Clear()
        cboStatusActivo.Items.Add("Alta")
        ' Items.Count - 1 is the index of the item just added, so Alta carries item data 0 and
        ' Baja carries 1.
        VB6.SetItemData(cboStatusActivo, cboStatusActivo.Items.Count - 1, "0")
        cboStatusActivo.Items.Add("Baja")
        VB6.SetItemData(cboStatusActivo, cboStatusActivo.Items.Count - 1, "1")

    End Sub

    Private Sub grdGrid_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick
        ' With one row or fewer there is no data row to read.
        If grdGrid.Rows <= 1 Then Exit Sub
        plCargarItem(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
        plHabilitarControles(True)
        ' Quantity can be edited only for a new record; tsbNuevo is the only handler here that
        ' enables it.
        txtCantidad.Enabled = False
    End Sub

    Private Sub cboCategoBienes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategoBienes.SelectedIndexChanged
        ' The Visible check keeps plCargarGrid from running while Load is still filling the
        ' combos.
        If Visible = True Then Call plCargarGrid()
    End Sub

    Private Sub cboFiltroEstado_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFiltroEstado.SelectedIndexChanged
        If Visible = True Then Call plCargarGrid()
    End Sub

    Private Sub cboDisponibles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDisponibles.SelectedIndexChanged
        If Visible = True Then Call plCargarGrid()
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        plLimpiarControles()
        plHabilitarControles(True)
        ' A new record starts with quantity 1 and marked as available.
        txtCantidad.Text = "1"
        txtCantidad.Enabled = True

        chkDisponible.Checked = True

        txtNoCompañia.Focus()
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        plLimpiarControles()
        plHabilitarControles(False)
        grdGrid.Focus()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        plGuardar()
    End Sub

    Private Sub txtBusqueda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusqueda.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdBusqueda_Click(sender, New System.EventArgs())
        End If
    End Sub

    Private Sub cboCategoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategoria.SelectedIndexChanged
        If cboCategoria.SelectedItem Is Nothing Then
            cboMarca.Items.Clear()
            Exit Sub
        End If

        ' Only the last five characters of the item text are passed to Val. For example, text
        ' ending in "   12" yields 12, while a letter among those five characters stops Val early,
        ' giving 0 when the letter comes first.
        Call pfCargarComboCat(cboMarca, eCatalogo.eiMarca, Val(Microsoft.VisualBasic.Right(cboCategoria.SelectedItem, 5)))
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim lBien As cBien
        lBien = New cBien

        If grdGrid.Rows <= 1 Then Exit Sub
        ' Row equal to RowSel means a single selected row. Otherwise a block of rows is selected
        ' and handled by the range branch.
        If grdGrid.Row = grdGrid.RowSel Then
            ' Column 7 holds the availability mark. Chr(168) blocks deletion here and blocks
            ' custodian assignment in tsbResguardo_Click.
            If grdGrid.get_TextMatrix(grdGrid.Row, 7) = Chr(168) Then
                MsgBox("El bien no se puede eliminar por que no esta disponible.", MsgBoxStyle.Exclamation, "Bienes")
            Else
                ' The confirmation shows the description, brand and model from columns 1 to 3.
                ' Answering No leaves the record untouched.
                If MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & vbCrLf & "Descripcion: " & vbTab & grdGrid.get_TextMatrix(grdGrid.Row, 1) & vbCrLf & "Marca:       " & vbTab & grdGrid.get_TextMatrix(grdGrid.Row, 2) & vbCrLf & "Modelo:      " & vbTab & grdGrid.get_TextMatrix(grdGrid.Row, 3), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Bienes") = MsgBoxResult.No Then Exit Sub

                lBien.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
                Call lBien.pcfEliminar()

                MsgBox("Se ha eliminado el registro exitosamente.", MsgBoxStyle.Information, "Bienes")
                Call plCargarGrid()
            End If
        ElseIf grdGrid.Row <> grdGrid.RowSel Then
            Dim lCol As Collection
            lCol = New Collection

            Dim lintdesde As Long
            Dim lintHasta As Long
            Dim lint As Long
            Dim lintID As Long

            If MsgBox("¿Esta seguro de que desea eliminar todos los bienes seleccionados? Los bienes que no esten disponibles no se eliminaran.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Bienes") = MsgBoxResult.No Then Exit Sub

            ' Row and RowSel can be in either order depending on the direction of the selection.
            ' For example, Row 8 with RowSel 3 gives a loop from 3 to 8.
            If grdGrid.Row > grdGrid.RowSel Then
                lintHasta = grdGrid.Row
                lintdesde = grdGrid.RowSel
            Else
                lintHasta = grdGrid.RowSel
                lintdesde = grdGrid.Row
            End If

            For lint = lintdesde To lintHasta
                ' Only rows whose column 7 holds Chr(254) are collected. Rows marked Chr(168), or
                ' with any other value, are left out, so the count shown afterwards is the number
                ' actually sent for deletion.
                If grdGrid.get_TextMatrix(lint, 7) = Chr(254) Then
                    lintID = grdGrid.get_TextMatrix(lint, 0)
                    lCol.Add(lintID)
                End If
            Next

            ' All collected ids go to pcfEliminarCol in one call. If no row in the range is
            ' available, the collection is empty and the message reports 0.
            Call lBien.pcfEliminarCol(lCol)

            MsgBox("Se han eliminado " & lCol.Count & " bienes exitosamente.", MsgBoxStyle.Information, "Bienes")
            Call plCargarGrid()
        Else
            Exit Sub
        End If
    End Sub


    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click

        ' Loads the same record as a double-click and also moves focus to the first field.
        If grdGrid.Rows <= 1 Then Exit Sub
        plCargarItem(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
        plHabilitarControles(True)
        txtCantidad.Enabled = False
        txtNoCompañia.Focus()
    End Sub

    Private Sub tsbResguardo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbResguardo.Click

        Dim lfrmFuncionarioResguardo As frmFuncionarioResguardo
        lfrmFuncionarioResguardo = New frmFuncionarioResguardo

        If grdGrid.Rows <= 1 Then Exit Sub
        If grdGrid.get_TextMatrix(grdGrid.Row, 7) = Chr(168) Then
            MsgBox("El bien no se puede agregar a un resguardo por que no esta disponible.", MsgBoxStyle.Exclamation, "Bienes")
            Exit Sub
        End If

        ' The dialog receives the description as text and the record id from column 0 in
        ' lblBien.Tag.
        lfrmFuncionarioResguardo.Tag = "frmBienes"
        lfrmFuncionarioResguardo.lblBien.Text = grdGrid.get_TextMatrix(grdGrid.Row, 1)
        lfrmFuncionarioResguardo.lblBien.Tag = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        lfrmFuncionarioResguardo.ShowDialog()
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' Enter (13) only loads the item. Unlike a double-click, it does not enable the editing
        ' controls.
        If e.keyAscii <> 13 Then Exit Sub
        If grdGrid.Rows <= 1 Then Exit Sub
        plCargarItem(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
    End Sub

    Private Sub cmdLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeer.Click
        Dim lLector As cLectores
        lLector = New cLectores

        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor covers the lookup. Id 0 afterwards means no reader is configured for the
        ' system.
        lLector.pcfBuscarDeSistema()
        Me.Cursor = Cursors.Default

        If lLector.Id = 0 Then
            MsgBox("No ha indicado un lector del sistema.", MsgBoxStyle.Exclamation, "Departamentos")
            Exit Sub
        End If

        Dim lstrCadena As String
        lstrCadena = " "
        ' Closing first resets the socket so the new host and port apply to a fresh Connect. The
        ' reply arrives later in Winsock1_DataArrival.
        Winsock1.Close()
        Winsock1.RemoteHost = lLector.IP
        Winsock1.RemotePort = lLector.Puerto
        Winsock1.Connect()
    End Sub

    Private Sub Winsock1_DataArrival(ByVal sender As System.Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival

        Dim strData1 As String
        strData1 = " "
        Winsock1.GetData(strData1)

        If strData1 = vbNullString Then Exit Sub
        ' A reply made of the single control character Chr(2), or one shorter than the three
        ' characters dropped below, carries no key and is ignored.
        If strData1 = Chr(2) OrElse Len(strData1) < 3 Then
            Exit Sub
        End If
        ' Replies longer than 14 characters are dropped, so at most 11 characters remain after the
        ' trim below.
        If Len(strData1) > 14 Then
            Exit Sub
        End If

        ' Drops the last three characters, then the loop below strips leading characters until the
        ' rest is numeric. For example, "xx12345abc" becomes "xx12345" and then "12345", which
        ' goes into txtClave. A reply whose rest has no number is used up and, carrying no key,
        ' is ignored.
        strData1 = Microsoft.VisualBasic.Left(strData1, Len(strData1) - 3)

        Do While Not IsNumeric(strData1)
            If strData1 = vbNullString Then Exit Sub
            strData1 = Microsoft.VisualBasic.Right(strData1, Len(strData1) - 1)
        Loop
        txtClave.Text = strData1

        ' The socket is closed only after a key is written. Every earlier exit leaves the
        ' connection open.
        Winsock1.Close()
    End Sub


    Private Sub chkDatosContables_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDatosContables.CheckedChanged
        ' Unchecked gives the collapsed layout with the accounting group hidden; checked shows it
        ' and moves the splitter up to 220.
        If chkDatosContables.Checked = False Then
            grpDatosBien.Height = 198
            grpDatosContables.Visible = False
            SplitContainer1.SplitterDistance = 387
        Else
            grpDatosContables.Visible = True
            grpDatosBien.Height = 364
            SplitContainer1.SplitterDistance = 220
        End If
        ' Keeps the checkbox on the splitter line. For example, with SplitContainer1.Top at 25,
        ' the checkbox sits at 412 when collapsed and at 245 when expanded.
        chkDatosContables.Top = SplitContainer1.Top + SplitContainer1.SplitterDistance
    End Sub

    Private Sub txtNoCompañia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoCompañia.KeyPress
        ' The key is replaced with whatever pfSoloNumeros returns. Handled stays False so that
        ' character is still entered into the box.
        e.KeyChar = pfSoloNumeros(e.KeyChar, False)
        e.Handled = False
    End Sub

    Private Sub cmdUbicacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbicacion.Click
        ' These dialogs use the form's default instance. After Dispose, the next use of the name
        ' creates a new instance.
        frmUbicacion.Tag = "frmBienes"
        frmUbicacion.ShowDialog()
        frmUbicacion.Dispose()
    End Sub

    Private Sub cmdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColor.Click
        frmColores.Tag = "frmBienes"
        frmColores.ShowDialog()
        frmColores.Dispose()

    End Sub

    Private Sub cmdMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMaterial.Click
        frmMateriales.Tag = "frmBienes"
        frmMateriales.ShowDialog()
        frmMateriales.Dispose()
    End Sub

End Class
