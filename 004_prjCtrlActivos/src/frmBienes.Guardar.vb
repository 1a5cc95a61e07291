Imports prjNegocios
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility

Partial Class frmBienes
    Inherits System.Windows.Forms.Form

    'funciones
    '''' guardar
    Public Sub plGuardar()
        Dim objBien As New cBien
        Dim objEstado As cEstadoBien
        Dim objClaves As frmClavesRFID
        Dim intResp As MsgBoxResult

        'validar captura
        If cboCategoria.SelectedItem Is Nothing Then
            'validar cat
            MsgBox("No selecciono la categoria del bien.", MsgBoxStyle.Exclamation, "Falta Informacion")
            cboCategoria.Focus()
            Exit Sub
        ElseIf txtDescripcion.Text = "" Then
            'validar descpcion
            MsgBox("No indico la descripcion del bien.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        ElseIf cboMarca.SelectedItem Is Nothing Then
            'validar marca
            MsgBox("No selecciono la marca del bien.", MsgBoxStyle.Exclamation, "Falta Informacion")
            cboMarca.Focus()
            Exit Sub
        ElseIf txtModelo.Text = "" Then
            'validar modelo
            MsgBox("No indico el modelo del bien.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtModelo.Focus()
            Exit Sub
        ElseIf cboEstado.SelectedItem Is Nothing Then
            'validar estado
            MsgBox("No selecciono el estado del bien.", MsgBoxStyle.Exclamation, "Falta Informacion")
            cboEstado.Focus()
            Exit Sub
        ElseIf Val(txtCantidad.Text) <= 1 And txtClave.Text = "" Then
            'validar clave
            MsgBox("No indico la clave RFID del bien.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtClave.Focus()
            Exit Sub
        End If

        'pedir confirmacion de agregar varios bienes a la BD
        If Val(txtCantidad.Text) > 1 Then
            ' DefaultButton2 makes No the default, so pressing Enter does not create the batch.
            intResp = MsgBox("¿Esta seguro de agregar " & Val(txtCantidad.Text) & " bienes?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Bienes")
            If intResp = MsgBoxResult.No Then
                Exit Sub
            End If

            'cargar las claves automaticas
            colClaves = New Collection
            objClaves = New frmClavesRFID
            objClaves.lblCantidad.Text = txtCantidad.Text
            objClaves.txtInicial.Text = txtClave.Text
            objClaves.plDimensionarGrid()
            objClaves.plClavesAutomaticas(txtClave.Text, 1)

            'validar si se creo la coleccion o si se cancelo la creacion de claves
            objClaves.ShowDialog()
            If colClaves.Count = 0 Then Exit Sub
        End If

        With objBien
            .Id = Val(lblId.Text)
            ' Catalog ids are read from the last five characters of the combo item text. An id
            ' with more than five digits would lose its leading digits, so "123456" reads as
            ' 23456.
            .IdCat = Val(Microsoft.VisualBasic.Right(cboCategoria.SelectedItem, 5))
            .IdEstado = Val(Microsoft.VisualBasic.Right(cboEstado.SelectedItem, 5))
            .IdMarca = Val(Microsoft.VisualBasic.Right(cboMarca.SelectedItem, 5))
            .IdObser = 0
            .Modelo = txtModelo.Text
            .BienDesc = txtDescripcion.Text
            .Color = cboColor.Text
            .Material = cboMaterial.Text
            .NumSerie = txtNoSerie.Text
            .CBGobierno = txtCodBarGob.Text
            .CBDependencia = cboGarantia.Text
            ' The date is stored as text in the current culture's format.
            .FechaIngreso = CStr(dtFecha.Value)
            .Disponible = chkDisponible.Checked
            .Activo = True
            .Clave = txtClave.Text
            .Impreso = 0
            .Ubicacion = VB6.GetItemData(cboEmpleado, cboEmpleado.SelectedIndex)
            .Observaciones = txtObservaciones.Text
            .IdObser = Val(txtObservaciones.Tag)
            .Costo = ntxtCosto.Value
            .NoCompañia = Val(txtNoCompañia.Text)
            .Ubicacion1 = Val(Microsoft.VisualBasic.Right(cboUbicacion.SelectedItem, 5))
            .Piso = txtPiso.Text
            .CodigoEntidad = txtCodigoEntidad.Text
            .CentroCostos = txtCentroCostos.Text
            .NoDeActivo = txtNoActivo.Text
            .InventarioAnt = txtInventarioAnt.Text
            .InventarioTAG = txtClave.Text
            .CEqFamilia = Val(Microsoft.VisualBasic.Right(cboCategoria.SelectedItem, 5))
            .Descripcion = txtDescripcion.Text
            .Marca = Val(Microsoft.VisualBasic.Right(cboMarca.SelectedItem, 5))
            .Modelo1 = txtModelo.Text
            .NoSerie = txtNoSerie.Text
            .EstadoConserv = Val(Microsoft.VisualBasic.Right(cboEstado.SelectedItem, 5))
            .NoEmpleado = VB6.GetItemData(cboEmpleado, cboEmpleado.SelectedIndex)
            .StatusActivo = VB6.GetItemData(cboStatusActivo, cboStatusActivo.SelectedIndex)
            .ActivoPadre = txtActivoPadre.Text
            .NoFactura = txtNoFactura.Text
            .NoProveedor = txtNoProveedor.Text
            .ConvenioAdquisicion = txtConvenioAdquisicion.Text
            .FechaAdquisicion = dtFechaAdquisicion.Value
            .FechaInicioDepreciacion = dtFechaInicioDepreciacion.Value
            .TipoDepreciacion = Val(txtTipoDepreciacion.Text)
            .PorcDepreciacion = Val(txtPorcDepreciacion.Text)
            .MesesVidaUtilTotal = Val(txtMesesVidaUtilTotal.Text)
            .MesesAcumulados = Val(txtMesesAcumulados.Text)
            .VidaMesesPorAmortizar = Val(txtVidaEnMesesPorAmortizar.Text)
            .CodigoDistribucionContable = txtCodigoDistribucionContable.Text
            .DepreciacionAcumulada = Val(txtDepreciacionAcumulada.Text)
            .DepreciacionAñoAnterior = Val(txtDepreciacionAñoAnterior.Text)
            .DepreciacionPeriodo = Val(txtDepreciacionPeriodo.Text)
            .ValorLibros = Val(ntxtValorEnLibros.Value)


            '''''''''''''''''''
            'verificar si la categoria del bien es de bajas
            objEstado = New cEstadoBien
            objEstado.Id = Val(Microsoft.VisualBasic.Right(cboEstado.SelectedItem, 5))
            objEstado.pcfBuscar()
            ' States flagged InactivaBien force the asset inactive and unavailable. In the edit
            ' path, Disponible can still be set again below when an employee is assigned or
            ' removed.
            If objEstado.InactivaBien = True Then
                .Activo = False
                .Disponible = False
            End If

            'guardar la descripcion si no se encuentra en la bd actual
            plVerificarDescripcion(txtDescripcion.Text, cboColor.Text, cboMaterial.Text)

            'guardarBD
            If Val(lblId.Text) = 0 Then
                lblId.Text = .pcfGuardar(Val(txtCantidad.Text), colClaves)

                ' Index 0 is the "no employee" entry. A save made with nothing selected is treated
                ' the same way.
                If cboEmpleado.SelectedIndex = -1 Then
                    cboEmpleado.SelectedIndex = 0
                End If

                'guardar en el resguardo el nuevo bien - en ADD
                If cboEmpleado.SelectedIndex <> 0 Then
                    ' pcfGuardar's return value minus one is treated as the id of the last asset
                    ' created, and the batch is assumed to hold consecutive ids. For example, a
                    ' return of 50 with a quantity of 3 gives the assets 47, 48 and 49 to the
                    ' custody receipt.
                    pfGuardarBienEnResguardo(VB6.GetItemData(cboEmpleado, cboEmpleado.SelectedIndex), Val(txtCantidad.Text), Val(lblId.Text) - 1)
                End If

                'aviso
                If Val(lblId.Text) = 0 Then
                    MsgBox("Error al guardar el registro", MsgBoxStyle.Exclamation, "Bienes")
                Else
                    MsgBox("Exito al guardar el registro", MsgBoxStyle.Information, "Bienes")
                End If

            Else
                'MODIFICAR - GUARDAR
                'guardar en el resguardo el nuevo bien - en edita
                If cboEmpleado.SelectedIndex > 0 Then

                    'validar si va a modificar el empleado asignado de un bien de otro empleado
                    If cboEmpleado.Tag <> 0 And cboEmpleado.Tag <> Val(VB6.GetItemData(cboEmpleado, cboEmpleado.SelectedIndex)) Then
                        intResp = MsgBox("Ha seleccionado un empleado asignado diferente. " & _
                            "¿Esta seguro de que desea asignar el bien a " & VB6.GetItemString(cboEmpleado, cboEmpleado.SelectedIndex) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Asignacion de Bienes")

                        'si no acepta la asignacion del bien, conservar el empleado anterior
                        If intResp = MsgBoxResult.No Then
                            .Ubicacion = Val(cboEmpleado.Tag)
                            .NoEmpleado = Val(cboEmpleado.Tag)
                            ' When the reassignment is declined, the custody steps are skipped but
                            ' the other edited fields are still saved at Fin.
                            GoTo Fin
                        End If
                    End If


                    'guardar en base de datos del resguardos y resguardosdetalle
                    cboEmpleado.Tag = VB6.GetItemData(cboEmpleado, cboEmpleado.SelectedIndex)
                    ' Tag has just been set to the new employee, so the fourth argument is that
                    ' employee's id. Only its being non-zero matters: the asset is first detached
                    ' from whatever receipt holds it. Reselecting the same employee therefore
                    ' still removes and re-adds its detail row.
                    pfGuardarBienEnResguardo(cboEmpleado.Tag, 1, Val(lblId.Text), Val(cboEmpleado.Tag))
                    .Disponible = False

                End If

                'asignador nulo para modificar el estado del bien a disponible
                If Val(cboEmpleado.Tag) > 0 And cboEmpleado.SelectedIndex <= 0 Then
                    intResp = MsgBox("Ha quitado el empleado asignado de este bien. " & _
                    "¿Esta seguro de que desea quitar este bien del resguardo del empleado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Asignacion de Bienes")

                    'validar la respuesta para eliminar al empleado calve
                    If intResp = MsgBoxResult.No Then GoTo Fin


                    'eliminar empleado asignado - modificar estado de bien a disponible
                    pfEliminarBienDeResguardo(Val(lblId.Text))
                    .Disponible = True
                End If

                'modificar la informacion del bien
Fin:
                .pcfModificar()


                'avisar que se modifico la informacion del bien
                MsgBox("Exito al modificar el registro", MsgBoxStyle.Information, "Bienes")
            End If

            ' Controls are locked and the grid reloaded after both an add and an edit.
            plHabilitarControles(False)
            plCargarGrid()
        End With
    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub pfGuardarBienEnResguardo(ByVal plngIdFuncionario As Long, ByVal pintCantidadBienes As Integer, ByVal plngIdUltimoBien As Long, Optional ByVal plngIdFuncAnt As Long = 0)
        Dim objRes As New cResguardos
        Dim rsaResguardo As Recordset = New Recordset
        Dim strDescripcionResguardo As String, objResDet As cResguardosDetalle
        Dim intC As Integer, lngIdBien As Long, colResguardos As New Collection
        Dim intLongitud As Integer, intPosicion As Integer, lngIdResguardoActual As Long

        'si el bien tenia otro funcionario, quitarlo de su resguardo
        If plngIdFuncAnt <> 0 Then
            ' The asset is removed from its previous receipt before being added to the new one, so
            ' it is never listed in two receipts at once.
            pfEliminarBienDeResguardo(plngIdUltimoBien)
        End If

        With objRes
            'buscar el resguardo del funcionario
            .IdFuncionario = plngIdFuncionario
            rsaResguardo = .pcfBuscarRS(0, True)

            If rsaResguardo Is Nothing OrElse rsaResguardo.EOF Then
                'no hay resguardos previos
                strDescripcionResguardo = "Resguardo - 1"
                lngIdResguardoActual = 0
            Else
                'hay resguardos previos, tomar el siguiente numero
                strDescripcionResguardo = pfCampo(rsaResguardo, "resDescripcion")
                intLongitud = Len(strDescripcionResguardo)
                intPosicion = InStrRev(strDescripcionResguardo, " ")
                ' The receipt number is the text after the last space. For example, "Resguardo -
                ' 7" has length 13 and its last space at 12, so Right gives "7" and the new name
                ' is "Resguardo - 8".
                strDescripcionResguardo = Microsoft.VisualBasic.Right(strDescripcionResguardo, intLongitud - intPosicion)
                strDescripcionResguardo = "Resguardo - " & Val(strDescripcionResguardo) + 1
                lngIdResguardoActual = Val(strDescripcionResguardo) + 1
            End If


            'buscar el resguardo del empleado seleccionado
            rsaResguardo = .pcfBuscar_X_IdFuncionarioRS(VB6.GetItemData(cboEmpleado, cboEmpleado.SelectedIndex))
            If Not rsaResguardo Is Nothing Then
                If rsaResguardo.EOF Then
                    'no tiene resguardo cargar uno nuevo
                    strDescripcionResguardo = strDescripcionResguardo
                    lngIdResguardoActual = 0

                    .IdFuncionario = plngIdFuncionario
                    .Estado = 0 'entregado
                    .Descripcion = strDescripcionResguardo
                    .FechaEnt = Now
                    .Impreso = 0 'no impreso aun
                    lngIdResguardoActual = .pcfGuardar()
                Else
                    lngIdResguardoActual = pfCampo(rsaResguardo, "resIdResguardo")
                End If

                'guardar el resguardo del detalle del empleado
                For intC = 1 To pintCantidadBienes
                    'guardar cada bien asignado
                    lngIdBien = plngIdUltimoBien - (pintCantidadBienes - intC)
                    objResDet = New cResguardosDetalle

                    With objResDet
                        .IdResguardo = lngIdResguardoActual
                        .IdBien = lngIdBien
                        ' Every asset in the batch gets the same delivery state, taken from the
                        ' form's state combo.
                        .IdEstadoEnt = Val(Microsoft.VisualBasic.Right(cboEstado.SelectedItem, 5))
                        .IdEstadoRec = 0
                        .Alterado = 0
                        .PorAsignar = 0
                        .Id = plngIdFuncionario
                        colResguardos.Add(objResDet)
                    End With
                Next intC

                'guardar resguardo detallado
                objResDet = New cResguardosDetalle
                ' All detail rows in the collection are saved in one call.
                lngIdBien = objResDet.pcfGuardar(colResguardos)
            End If
        End With
    End Sub

    Public Sub pfEliminarBienDeResguardo(ByVal plngIdBien As Long)
        Dim objRes As New cResguardos
        Dim rsaResDet As Recordset
        Dim objResDet As New cResguardosDetalle
        Dim lngIdResDet As Long, lngIdResguardo As Long, strId As String

        'buscar el resguardo del bien
        rsaResDet = objResDet.pcfBuscar_IdBienRS(plngIdBien)

        With objRes
            'Checar si existe resguardo detallado con el bien asignado
            If rsaResDet Is Nothing Then Exit Sub
            ' Only the first detail row found for the asset is removed.
            If rsaResDet.EOF = False Then   'hay resguardo detallado
                'buscar el id del bien del resguardo detallado
                strId = "dtrIdDetResguardo"
                lngIdResDet = Val(pfCampo(rsaResDet, strId))

                'buscar el número del resguardo que contiene el bien
                strId = "dtrIdResguardo"
                lngIdResguardo = Val(pfCampo(rsaResDet, strId))



                'asignar el idResguardo a 0 para poder buscar solo los idResguardo de los detalles sin el idResguardo
                objResDet.IdResguardo = 0
                objResDet.Id = lngIdResDet
                objResDet.IdBien = plngIdBien
                objResDet.pcfEliminar()

                'validar si ya no quedan bienes en el resguardo eliminar el resguardo
                objResDet.IdResguardo = lngIdResguardo
                ' IdResguardo must be set back to the receipt id before this search. The search
                ' looks for any detail rows still in that receipt, and the receipt is deleted only
                ' when none remain.
                rsaResDet = objResDet.pcfBuscarRS(0)
                ' If the search returns Nothing, the receipt is kept even if it is now empty.
                If rsaResDet Is Nothing Then Exit Sub
                If rsaResDet.EOF Then
                    .Id = lngIdResguardo
                    .pcfEliminar()
                End If
            End If

            'el bien no esta asignado a ningun resguardo
        End With
    End Sub

    Public Sub plVerificarDescripcion(ByVal pstrDesc As String, ByVal pstrColor As String, ByVal pstrMaterial As String)
        Dim strEleActual As String
        Dim blnBandera As String = False

        'si la descripcion no esta en el arreglo, agregarla en catequipos
        For Each strEleActual In txtDescripcion.AutoCompleteCustomSource
            ' The match ignores case and surrounding spaces. It checks only the autocomplete list
            ' loaded in the text box, not the database.
            If UCase(Trim(strEleActual)) = UCase(Trim(pstrDesc)) Then
                blnBandera = True
                Exit For
            End If
        Next

        'si la descripcion no esta en el autocompletar agregarla a BD catequipos
        If blnBandera = False Then
            Dim objDesc As New cEquipos
            objDesc.Equipo = pstrDesc
            objDesc.pcfGuardar()
        End If
    End Sub

End Class
