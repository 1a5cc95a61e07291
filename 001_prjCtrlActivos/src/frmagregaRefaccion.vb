Imports System.Net.Http

Public Class frmagregaRefaccion
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Session list of serials already added through this form, each wrapped in commas (for example
    ''' ",A1,,B2,"). Both addserie and agrega append to it, and it is searched for duplicates before
    ''' each add.
    ''' </summary>
    Dim series As String = ""
    ''' <summary>
    ''' Closes the form. Rows already passed to frmEntradasRef stay with that form.
    ''' </summary>
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub GroupBox8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox8.Enter

    End Sub
    ''' <summary>
    ''' Adds an item without a serial number to the entry grid of frmEntradasRef. It checks the four
    ''' relation combos and the quantity, then resolves the relation id, position id, clave and
    ''' terminal model from the database. It refuses the add when an open provisional row already
    ''' has the same clave and motivo. It always sends aviso "0".
    ''' </summary>
    Private Sub addnoserie()
        Dim aviso As String = "0"
        Dim llegoAviso As String = ""
        ' The three radio buttons map to "SI", "NO" or "NA". If none is checked, llegoAviso stays
        ' empty and is passed on that way.
        If rbsi.Checked = True Then llegoAviso = "SI"
        If rbno.Checked = True Then llegoAviso = "NO"
        If rbna.Checked = True Then llegoAviso = "NA"
        ' All four cascading combos must have text. Their SelectedValue is read further down, so
        ' an empty combo would fail there.
        If txtDescripcion.Text.Length > 0 And txtlinea.Text.Length > 0 And txtMarca.Text.Length > 0 And txtModelo.Text.Length > 0 Then
            Dim serie As String = "," & txtserie.Text & ","
            Dim Inventario As String = txtTag.Text
            ' Val returns 0 for empty or non-numeric text, so "abc" and "" are both rejected here
            ' the same way as "0".
            If Val(txtcant.Text) = 0 Then
                MessageBox.Show("Ingrese la cantidad de refacciones a incluir")
                Exit Sub

            End If

            ' Checkbox states are sent to frmEntradasRef as the strings "1" or "0", not as
            ' Booleans.
            Dim nuevo As String = "0"
            If chisnew.Checked = True Then nuevo = "1"
            Dim llevaserie As String = "0"
            If chllevaser.Checked = True Then llevaserie = "1"
            Dim strSQL As String = "SELECT idrelacion as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
            ' Looks up the relation row identified by linea, descripcion, marca and modelo; its id
            ' is passed to agrega as Idrel.
            Dim Idrel As String = getdato(strSQL, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
            ' A dash in the returned text is treated as a failed lookup, matching the "-1" result
            ' that agrega checks for.
            If Idrel.Contains("-") Then
                MessageBox.Show("Ingrese nuevamente la clave, error en la relación seleccionada")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' With checkcerrado ticked, the motivo text becomes the reason. Otherwise the detail
            ' text is used; checkcerrado_CheckedChanged clears and disables that box when ticked.
            Dim motivor As String = ""
            If checkcerrado.Checked = True Then
                motivor = txtmotivo.Text
            Else
                motivor = txtdet.Text
            End If
            ' Resolves the selected position name to its id. A missing name or a non-numeric
            ' result gives Val 0 and stops the add.
            Dim posi As String = getdato("Select idposiciones as dato FROM tblposiciones where nombre= @p0", "dato", txtposicion.Text)

            If Val(posi) > 0 Then

            Else
                MessageBox.Show("seleccione la posición nuevamente")
                Exit Sub
            End If

            ' The clave and terminal model come from the same relation row, located by the same
            ' four combo values as Idrel above.
            Dim idcls As String = "SELECT clave as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
            idcls = getdato2(idcls, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
            Dim modelof As String = "SELECT modelo_terminal as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3;"
            modelof = getdato2(modelof, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
            ' Counts open provisional rows (status 0) with this clave and the motivo, upper-cased
            ' and trimmed the same way it is stored.
            Dim id1 As String = (getdato2("select count(*) as dato from tblProvisional where clave=@p0 and motivo = @p1 and status = 0", "dato", idcls, txtmotivo.Text.ToUpper().Trim()))
            ' The add continues only when the returned count text contains the digit 0; any other
            ' result is reported as an already registered item.
            If id1.Contains("0") Then

            Else
                MessageBox.Show("Esta refacción/orden ya fue registrada, ingrese una válida")
                Exit Sub
            End If
            ' The position id (posi) is passed in two consecutive arguments. The motivo is sent
            ' upper-cased and trimmed, matching the duplicate check above.
            frmEntradasRef.agrega(idcls, txtTag.Text, txtlinea.Text, txtDescripcion.Text, txtMarca.Text,
                                  txtModelo.Text, modelof, txtserie.Text, txtcondicion.Text.ToString, txtcant.Text, txtlinea.SelectedValue.ToString, txtDescripcion.SelectedValue.ToString, txtMarca.SelectedValue.ToString, txtModelo.SelectedValue.ToString, txtcondicion.SelectedValue.ToString, txtObservaciones.Text, txtpasillo.Text, txtposicion.Text, posi, posi, txtmotivo.Text.ToUpper().Trim(), nuevo, llevaserie, Idrel, aviso, motivor, llegoAviso)
            ' Clears the per-item fields so the next entry can be typed, keeping the relation
            ' combos, condition, quantity and position for repeated entries of the same kind.
            Try
                txtTag.Text = ""
                txtserie.Text = ""
                txtObservaciones.Text = ""
                txtclave.Text = ""
                txtmotivo.Text = ""
                txtdet.Text = ""
                checkcerrado.Checked = False
                txtModeloTerminal.Text = ""
            Catch ex As Exception

            End Try
        Else
            ' Shown when any of the four relation combos is empty.
            MessageBox.Show("Debe ingresar todos los campos de los combos")
        End If

    End Sub
    ''' <summary>
    ''' Returns True when an open (status 0) provisional row already uses this inventory number;
    ''' callers use it to block reusing a tag.
    ''' </summary>
    Public Function validainve(cad2 As String) As Boolean
        If (Val(getdato2("SELECT count(inventario) as dato FROM tblprovisional WHERE inventario=@p0 and status = 0", "dato", cad2)) > 0) Then
            validainve = True
        Else
            validainve = False
        End If

    End Function
    ''' <summary>
    ''' Adds a serialized item (chllevaser checked) to the frmEntradasRef grid after a chain of
    ''' checks. It checks the inventory tag against open provisional guías, existing refacciones and
    ''' the current entry. It then checks the serial against existing refacciones, the session list
    ''' and the grid. Any failed check shows a message and exits before anything is added.
    ''' </summary>
    Private Sub addserie()
        Dim aviso As String = "0"

        Dim validainventario As Boolean = True
        Dim validares As String = ""
        ' Takes the first three characters of the tag for the prefix test below; tags of three
        ' characters or fewer are used whole.
        If txtTag.Text.Length > 3 Then : validares = txtTag.Text.Substring(0, 3) : Else validares = txtTag.Text : End If

        Dim llegoAviso As String = ""
        If rbsi.Checked = True Then llegoAviso = "SI"
        If rbno.Checked = True Then llegoAviso = "NO"
        If rbna.Checked = True Then llegoAviso = "NA"
        If validares = "SIS" Then
            If chllevaser.Checked = True Then

            End If
        End If

        ' Same relation-combo requirement as addnoserie.
        If txtDescripcion.Text.Length > 0 And txtlinea.Text.Length > 0 And txtMarca.Text.Length > 0 And txtModelo.Text.Length > 0 Then
            ' The serial is wrapped in commas so it matches whole entries in the series list. For
            ' example, ",12," is not found inside ",123,".
            Dim serie As String = "," & txtserie.Text & ","
            Dim Inventario As String = txtTag.Text.Trim
            ' Looks up the guía of the nuevaentrada linked to an open provisional row (status null
            ' or 0) that uses this inventory number; the linking column in tblProvisional is cast
            ' to int for the join.
            Dim validaTReg As String = "  select entrada.guia as dato from [tblProvisional]
  inner join [tblnuevaentrada] entrada on idnuevaentrada = CAST(tblProvisional.guia AS int)
  where inventario = @p0 and (status is null or status = 0)"
            validaTReg = getdato(validaTReg, "dato", Inventario)
            If (Val(validaTReg.Length > 2 And chllevaser.Checked) = 0) Then
            Else : MessageBox.Show("Ese número de inventario (" & Inventario & ") ha sido registrado en la guía: " + validaTReg) : Exit Sub
            End If

            ''cuando el no.inventario ya esta dado de alta con otra serie se crea un componente
            If Inventario.Length > 0 Then
                ' Counts existing refacciones with this inventory number to decide which branch
                ' applies.
                Dim strSQLInventario = "SELECT count(no_inventario) as dato FROM tblrefacciones WHERE no_inventario=@p0"
                strSQLInventario = getdato(strSQLInventario, "dato", Inventario)
                ' For a serialized item, reuse of an existing inventory number is allowed only
                ' when a row with that number has estado_ref 6; aviso then becomes "3".
                If Val(strSQLInventario) > 0 And chllevaser.Checked = True Then
                    strSQLInventario = "SELECT count(no_inventario) as dato FROM tblrefacciones WHERE no_inventario=@p0 and estado_ref=6"
                    strSQLInventario = getdato(strSQLInventario, "dato", Inventario)
                    If Val(strSQLInventario) > 0 And chllevaser.Checked = True Then
                        aviso = "3"
                    Else
                        MessageBox.Show("Ese número de inventario (" & Inventario & ") ha sido asignado a otra refacción, asigne uno nuevo")
                        Exit Sub
                    End If

                    ' The existing inventory row must also belong to the same descripcion, linea,
                    ' modelo and marca; otherwise the tag is reported as belonging to another
                    ' clave.
                    Dim id1 As String = getdato("SELECT count(idrefacciones) as dato from tblRefacciones inner join tblrelacion on idrel=idrelacion where Descripcion = @p0 and Linea = @p1 and Modelo= @p2 and Marca= @p3 and no_inventario = @p4", "dato", txtDescripcion.Text, txtlinea.Text, txtModelo.Text, txtMarca.Text, Inventario)
                    If Val(id1) > 0 Then
                    Else
                        MessageBox.Show("Ese número de inventario (" & Inventario & ") está registrado con otra clave, favor de corregir y reintentar")
                        Exit Sub

                    End If
                ElseIf Val(strSQLInventario) > 0 Then
                    'valida que sea la misma refaccion (no deben ser 2 registros con mismo no inventario y diferente clave)
                    strSQLInventario = "SELECT idrelacion as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
                    ' When the checkbox is off, the existing inventory row must share the relation
                    ' id. Here a mismatch only shows a message and the add still continues.
                    strSQLInventario = getdato(strSQLInventario, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
                    If strSQLInventario.Contains("-") Then
                        MessageBox.Show("Ingrese nuevamente la clave, error en la relación seleccionada")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' Counts refacciones that have this relation id and inventory number; the id
                    ' is placed into the query text while the inventory is a parameter.
                    Dim id1 As String = getdato("select count(serie) as dato FROM tblrefacciones where idrel=" & strSQLInventario & " and no_inventario= @p0", "dato", Inventario)
                    If Val(id1) > 0 Then

                    Else
                        MessageBox.Show("Hay un error en el inventario, error de relación, existe una refacción con el mismo inventario")
                    End If

                Else
                    ' For a brand-new inventory number, the grid of frmEntradasRef and the open
                    ' provisional rows are both checked so the same tag is not entered twice
                    ' before saving.
                    If (frmEntradasRef.validainv(Inventario) Or validainve(Inventario)) Then
                        MessageBox.Show("Ese número de inventario(" & Inventario & ") se asignó en la entrada, agregue uno distinto o elimine el dato anterior")
                        Exit Sub
                    Else

                    End If
                End If
            Else
                ' An empty tag stops serialized entries; addnoserie does not require one.
                MessageBox.Show("Ingrese un no. de inventario")
                Exit Sub
            End If

            ' The serial checks run only for serialized items and only when the serial is longer
            ' than one character.
            If chllevaser.Checked = True And validainventario = True Then
                If txtserie.Text.Length > 1 And chllevaser.Checked = True Then
                    ' Checks whether this serial already exists among refacciones.
                    Dim strSQL As String = "SELECT count(serie) as dato FROM tblrefacciones WHERE serie=@p0"
                    strSQL = getdato(strSQL, "dato", txtserie.Text.Trim())
                    If Val(strSQL) > 0 Then
                        ' Looks up the relation id again to check whether the existing serial
                        ' belongs to the same kind of item.
                        strSQL = "SELECT idrelacion as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
                        strSQL = getdato(strSQL, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
                        If strSQL.Contains("-") Then
                            MessageBox.Show("Ingrese nuevamente la clave, error en la relación seleccionada")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        ' Counts rows with this relation id and this serial. A positive count
                        ' means the same part is being re-entered, and the user is asked whether
                        ' to take it in as seminuevo.
                        Dim id1 As String = getdato("select count(serie) as dato FROM tblrefacciones where idrel=" & strSQL & " and serie= @p0", "dato", txtserie.Text.Trim())
                        If Val(id1) > 0 Then
                            'refaccion existente.
                            Dim ans As MsgBoxResult
                            ' A No answer exits before aviso is set or anything is added.
                            ans = MessageBox.Show("Desea agregar el equipo como seminuevo, ya que actualmente esta dado de alta como refacción?", "TortebexTrack Entrada de refacción", MessageBoxButtons.YesNo)
                            If (ans = DialogResult.Cancel) Then
                                MessageBox.Show("Cancel pressed")
                            ElseIf (ans = DialogResult.No) Then
                                MessageBox.Show("Proceso cancelado, ingrese nuevamente el serie")
                                Exit Sub
                            ElseIf (ans = DialogResult.Yes) Then
                                'si quiere agregarlo como seminueva es necesario que no se marque como nueva, porque el sistema la asignará como existente
                                chisnew.Checked = False
                                aviso = "3"
                            End If
                        End If
                        ' aviso is "3" whenever the serial already exists in refacciones, whether
                        ' or not the relation matched.
                        aviso = "3"
                        ' Counts refacciones rows that hold both this tag and this serial. More
                        ' than one means the pair is ambiguous and the add stops.
                        Dim idserie As String = getdato2("select count(serie) as dato FROM tblrefacciones where no_inventario=@p0 and serie= @p1", "dato", txtTag.Text, txtserie.Text)
                        If Val(idserie) > 1 Then
                            MessageBox.Show("La serie tiene mas de un articulo registrado, consulte al administrador del sistema")
                            Exit Sub
                        End If

                    End If
                End If
            Else

            End If
            ' The serial counts as a duplicate if it is in the session list or in the
            ' frmEntradasRef grid. An empty serial never stops the add, because of the length
            ' check inside.
            If series.Contains(serie) Or (frmEntradasRef.validaserie(txtserie.Text.Trim()) And validainventario = True) Then
                If txtserie.Text.Length > 0 Then
                    MessageBox.Show("Serie duplicada, ingrese una nueva")
                    Exit Sub
                End If
            Else
                ' A serialized item represents a single unit, so a quantity above 1 is rejected;
                ' auto and the model handler also set the quantity to 1.
                If chllevaser.Checked = True Then
                    If CInt(Val(txtcant.Text)) > 1 Then
                        MessageBox.Show("Si el equipo contiene serie no es posible agregar cantidades superiores a 1")
                        Exit Sub
                    End If

                End If
                ' The quantity must parse to a non-zero number.
                If Val(txtcant.Text) = 0 Then
                    MessageBox.Show("Ingrese la cantidad de refacciones a incluir")
                    Exit Sub

                End If
                ' Same flag conversion and lookups as addnoserie. The relation id reuses the
                ' strSQL variable and is passed to agrega in the Idrel position.
                Dim nuevo As String = "0"
                If chisnew.Checked = True Then nuevo = "1"
                Dim llevaserie As String = "0"
                If chllevaser.Checked = True Then llevaserie = "1"

                Dim strSQL As String = "SELECT idrelacion as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
                strSQL = getdato(strSQL, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
                If strSQL.Contains("-") Then
                    MessageBox.Show("Ingrese nuevamente la clave, error en la relación seleccionada")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Reason text chosen the same way as in addnoserie.
                Dim motivor As String = ""
                If checkcerrado.Checked = True Then
                    motivor = txtmotivo.Text
                Else
                    motivor = txtdet.Text
                End If
                ' The position name must resolve to a numeric id greater than 0.
                Dim posi As String = getdato("Select idposiciones as dato FROM tblposiciones where nombre= @p0", "dato", txtposicion.Text)

                If Val(posi) > 0 Then

                Else
                    MessageBox.Show("seleccione la posición nuevamente")
                    Exit Sub
                End If

                ' The clave and terminal model are fetched with getdato2 from the same relation
                ' row.
                Dim idcls As String = "SELECT clave as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
                idcls = getdato2(idcls, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)

                Dim modelof As String = "SELECT modelo_terminal as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3;"
                modelof = getdato2(modelof, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
                ' The argument order matches the addnoserie call. aviso carries "0", or "3" when
                ' the tag or serial was matched to an existing refacción.
                frmEntradasRef.agrega(idcls, txtTag.Text, txtlinea.Text, txtDescripcion.Text, txtMarca.Text,
                                      txtModelo.Text, modelof, txtserie.Text, txtcondicion.Text.ToString, txtcant.Text, txtlinea.SelectedValue.ToString,
                                      txtDescripcion.SelectedValue.ToString, txtMarca.SelectedValue.ToString, txtModelo.SelectedValue.ToString,
                                      txtcondicion.SelectedValue.ToString, txtObservaciones.Text, txtpasillo.Text, txtposicion.Text, posi, posi, txtmotivo.Text.ToUpper().Trim(), nuevo, llevaserie, strSQL, aviso, motivor, llegoAviso)
                ' Records the serial so a second add in this session is caught by the duplicate
                ' check.
                If txtserie.Text.Length > 0 Then series = series + "," + txtserie.Text + ","
            End If

            ' Reached after a duplicate with an empty serial as well as after a successful add, so
            ' the input fields are cleared in both cases.
            Try
                txtTag.Text = ""
                txtserie.Text = ""
                txtObservaciones.Text = ""
                txtclave.Text = ""
                txtmotivo.Text = ""
                txtdet.Text = ""
                checkcerrado.Checked = False
                txtModeloTerminal.Text = ""
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("Debe ingresar todos los campos de los combos")
        End If
    End Sub

    ''' <summary>
    ''' Adds the current item and then asks frmEntradasRef to save.
    ''' </summary>
    Private Sub tsbNavNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNavNext.Click
        ' A condition whose name contains "BAJA" needs an extra Yes before the item is added.
        If txtcondicion.Text.Contains("BAJA") Then
            If MessageBox.Show("Desea agregar la refacción en estado de baja?", "Agregar refacciones", MessageBoxButtons.YesNo) <> vbYes Then
                MessageBox.Show("Proceso cancelado")
                Exit Sub
            End If
        End If
        ' Whether the model requires a serial picks the add routine.
        If chllevaser.Checked = True Then
            addserie()
        Else
            addnoserie()
        End If

        ' guarda runs after either add routine, including when that routine exited early on a
        ' failed check; its exceptions are swallowed.
        Try
            frmEntradasRef.guarda()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtpasillo_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtpasillo.SelectedValueChanged


    End Sub
    ''' <summary>
    ''' Fills the marca, pasillo, condicion, descripcion and linea combos from their catalog tables
    ''' as id/name pairs. Each load has its own Try so one failing catalog does not stop the others
    ''' from loading.
    ''' </summary>
    Private Sub carga()

        Try
            lfCargarCatalogoID(txtMarca, "idmarcas_ref", "nombre_marca_ref", "tblMarcas_Ref")
        Catch ex As Exception

        End Try
        Try
            lfCargarCatalogoID(txtpasillo, "idpasillos", "nombre_pasillo", "tblpasillos")
        Catch ex As Exception

        End Try
        Try
            lfCargarCatalogoID(txtcondicion, "idcondiciones", "nombre_condicion", "tblcondiciones")
        Catch ex As Exception

        End Try
        Try
            lfCargarCatalogoID(txtDescripcion, "iddescripcion", "nombredescripcion", "tbldescripcion")
        Catch ex As Exception

        End Try
        Try
            lfCargarCatalogoID(txtlinea, "idlineas", "nombre_linea", "tblLineas")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads the catalogs, then fills the position combo from a query sorted by name, since it is
    ''' loaded by query instead of by table.
    ''' </summary>
    Private Sub frmagregaRefaccion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carga()
        Try
            Dim sql As String = "SELECT idposiciones,nombre from tblposiciones order by nombre asc"
            lfCargarCatalogoIDConsulta(txtposicion, "idposiciones", "nombre",
                                        sql)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Looks up the clave typed in txtclave.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        buscar()

    End Sub
    ''' <summary>
    ''' Fills the relation combos from the clave typed in txtclave. The clave is upper-cased first
    ''' and must match an existing tblrelacion row; otherwise the user is asked for a correct one.
    ''' </summary>
    Private Sub buscar()
        txtclave.Text = txtclave.Text.ToUpper
        ' The clave column of the first matching row is compared, trimmed, with the typed text to
        ' confirm the clave exists.
        If getdato("select * from [tblrelacion] where clave= @p0", "clave", txtclave.Text).Trim = txtclave.Text.Trim Then
            ' getdatos returns the row's first eight columns joined with "@".
            Dim strSQL As String = getdatos("select * from [tblrelacion] where clave= @p0", 8, txtclave.Text)

            ' isAuto stops the SelectedValueChanged handlers from reloading the combos while
            ' values are written in code; a click on any relation combo clears it again.
            isAuto = True
            ' Fields 1 to 4 are used as linea, descripcion, marca and modelo, and field 7 as the
            ' terminal model, so the row must split into at least eight parts.
            res = strSQL.Split("@")
            Console.WriteLine(res(7).ToString())
            txtlinea.Text = res(1)
            txtDescripcion.Text = res(2)
            txtMarca.Text = res(3)
            txtModelo.Text = res(4)
            txtModeloTerminal.Text = res(7).ToString()
            auto()
            ' auto() reloads the item lists of the dependent combos, so the four values are
            ' written again after each call.
            txtlinea.Text = res(1)
            txtDescripcion.Text = res(2)
            txtMarca.Text = res(3)
            txtModelo.Text = res(4)
            auto()
            txtlinea.Text = res(1)
            txtDescripcion.Text = res(2)
            txtMarca.Text = res(3)
            txtModelo.Text = res(4)


        Else
            MessageBox.Show("Ingrese una clave correcta")

        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' Pressing Enter in the clave box runs the same search as the button.
    ''' </summary>
    Private Sub txtclave_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtclave.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            buscar()
        End If
    End Sub

    Private Sub txtlinea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtlinea.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A user click on a relation combo turns the cascading reload back on after a clave search.
    ''' </summary>
    Private Sub txtlinea_Click(sender As Object, e As EventArgs) Handles txtlinea.Click
        isAuto = False
    End Sub

    Private Sub txtDescripcion_Click(sender As Object, e As EventArgs) Handles txtDescripcion.Click
        isAuto = False

    End Sub

    Private Sub txtMarca_Click(sender As Object, e As EventArgs) Handles txtMarca.Click
        isAuto = False
    End Sub

    Private Sub txtModelo_Click(sender As Object, e As EventArgs) Handles txtModelo.Click
        isAuto = False
    End Sub

    ''' <summary>
    ''' Rebuilds the descripcion, marca and modelo lists for the relation held in res, each filtered
    ''' by the values above it. It then configures the serial, tag and quantity inputs from the
    ''' relation's llevaserie flag. res must already be filled by buscar.
    ''' </summary>
    Private Sub auto()

        txtlinea.Text = res(1)
        ' The descripcion list holds the distinct values for the linea.
        Dim sqlSelect = "SELECT distinct(descripcion) as dato from tblrelacion where linea = @p0 order by descripcion asc"
        lfCargarCatalogoIDConsulta(txtDescripcion, "dato", "dato", sqlSelect, res(1))

        ' The marca list holds the distinct values for the descripcion and linea.
        sqlSelect = "SELECT distinct(marca) as dato from tblrelacion where descripcion = @p0 and linea = @p1 order by marca asc"
        lfCargarCatalogoIDConsulta(txtMarca, "dato", "dato", sqlSelect, res(2), res(1))

        ' The modelo list holds the distinct values for the marca, descripcion and linea.
        sqlSelect = "SELECT distinct(modelo) as dato from tblrelacion where marca = @p0 and descripcion = @p1 and linea = @p2 order by modelo asc"
        lfCargarCatalogoIDConsulta(txtModelo, "dato", "dato", sqlSelect, res(3), res(2), res(1))
        txtModelo.Text = res(4)

        ' Reads the serial flag for the relation.
        Dim llevaSerie As String = getdato("SELECT llevaserie as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3", "dato", res(1), res(2), res(3), res(4))
        ' Contains("rue") accepts the text "True" or "true" returned for the flag. Serialized
        ' items get quantity 1 with the quantity box locked.
        If llevaSerie.Contains("rue") Then
            chllevaser.Checked = True
            txtcant.Text = 1
            txtcant.Enabled = False
            txtserie.Enabled = True
            txtTag.Enabled = True
        Else
            chllevaser.Checked = False
            txtcant.Enabled = True
            txtserie.Text = ""
            txtserie.Enabled = False
            txtTag.Text = ""
            txtTag.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Cascading step one: a new linea reloads the descripcion list, unless values are being set by
    ''' a clave search.
    ''' </summary>
    Private Sub txtlinea_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtlinea.SelectedValueChanged
        If Not isAuto Then
            Try
                Dim sqlSelect = "SELECT distinct(descripcion) as dato from tblrelacion where linea = @p0 order by descripcion asc"
                lfCargarCatalogoIDConsulta(txtDescripcion, "dato", "dato", sqlSelect, txtlinea.Text.ToString.Trim)
                If isAuto Then
                    txtDescripcion.Text = res(2)
                    txtMarca.Text = res(3)
                    txtModelo.Text = res(4)
                End If
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Cascading step two: a new descripcion reloads the marca list for the current descripcion and
    ''' linea.
    ''' </summary>
    Private Sub txtDescripcion_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtDescripcion.SelectedValueChanged

        If Not isAuto Then
            Try
                Dim sqlSelect = "SELECT distinct(marca) as dato from tblrelacion where descripcion = @p0 and linea = @p1 order by marca asc"
                lfCargarCatalogoIDConsulta(txtMarca, "dato", "dato", sqlSelect, txtDescripcion.Text.ToString.Trim, txtlinea.Text.ToString.Trim)
                If isAuto Then
                    txtDescripcion.Text = res(2)
                    txtMarca.Text = res(3)
                    txtModelo.Text = res(4)
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Cascading step three: a new marca reloads the modelo list for the full marca, descripcion
    ''' and linea combination.
    ''' </summary>
    Private Sub txtMarca_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtMarca.SelectedValueChanged


        If Not isAuto Then
            Try
                Dim sqlSelect = "SELECT distinct(modelo) as dato from tblrelacion where marca = @p0 and descripcion = @p1 and linea = @p2 order by modelo asc"
                lfCargarCatalogoIDConsulta(txtModelo, "dato", "dato", sqlSelect, txtMarca.Text.ToString.Trim, txtDescripcion.Text.ToString.Trim, txtlinea.Text.ToString.Trim)
                If isAuto Then
                    txtlinea.Text = res(1)
                    txtDescripcion.Text = res(2)
                    txtMarca.Text = res(3)
                    txtModelo.Text = res(4)
                End If
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Final cascading step. Once a modelo is chosen, it sets up the serial inputs, fills the
    ''' terminal model and shows the relation's clave in txtclave.
    ''' </summary>
    Private Sub txtModelo_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtModelo.SelectedValueChanged
        If Not isAuto Then
            Try
                ' The serial flag and the terminal model are both read from the relation row that
                ' matches the four combos.
                Dim llevaSerie As String = getdato("SELECT llevaserie as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3", "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
                Dim modelo_terminal As String = getdato("SELECT modelo_terminal as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3", "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)
                ' Same input setup as auto(): serialized models lock the quantity at 1, others
                ' clear and disable serial and tag.
                If llevaSerie.Contains("rue") Then
                    chllevaser.Checked = True
                    txtcant.Text = 1
                    txtcant.Enabled = False
                    txtserie.Enabled = True
                    txtTag.Enabled = True
                Else
                    txtcant.Enabled = True
                    txtserie.Text = ""
                    txtTag.Text = ""
                    txtserie.Enabled = False
                    txtTag.Enabled = False
                    chllevaser.Checked = False
                End If
                txtModeloTerminal.Text = modelo_terminal

            Catch ex As Exception

            End Try
            ' Runs in its own Try so the clave is still filled in if the serial-flag lookup
            ' failed.
            Try
                Dim strSQL As String = "SELECT clave as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
                strSQL = getdato2(strSQL, "dato", txtlinea.Text, txtDescripcion.Text, txtMarca.Text, txtModelo.Text)

                txtclave.Text = strSQL
            Catch ex As Exception

            End Try

        End If

    End Sub


    ''' <summary>
    ''' Sets the "new" checkbox from the nuevo column of the selected condition. The condition id is
    ''' placed into the query text.
    ''' </summary>
    Private Sub txtcondicion_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtcondicion.SelectedValueChanged
        Try
            Dim nuevo = getdato("select nuevo from tblcondiciones where idcondiciones =" & txtcondicion.SelectedValue.ToString, "nuevo")
            If nuevo.Contains("1") Then
                chisnew.Checked = True
            Else
                chisnew.Checked = False
            End If
            ' This second test decides the final checkbox state, because both of its branches
            ' assign it. Only a "True" or "true" value ticks the box.
            If nuevo.Contains("rue") Then
                chisnew.Checked = True
            Else
                chisnew.Checked = False
            End If

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' True while buscar writes relation values in code. It suppresses the cascading reloads in the
    ''' SelectedValueChanged handlers and is reset by clicks on those combos.
    ''' </summary>
    Dim isAuto = False
    ''' <summary>
    ''' Fields of the relation row found by buscar, split on "@"; auto() and the cascading handlers
    ''' read indexes 1 to 4.
    ''' </summary>
    Dim res() As String
    ''' <summary>
    ''' When the order is marked closed, the detail box is cleared and disabled, and the motivo text
    ''' is used as the reason.
    ''' </summary>
    Private Sub checkcerrado_CheckedChanged(sender As Object, e As EventArgs) Handles checkcerrado.CheckedChanged
        If checkcerrado.Checked = True Then
            txtdet.Text = ""
            txtdet.Enabled = False
        Else
            txtdet.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an Excel workbook and imports its rows with catalogo; cancelling shows a
    ''' message and exits.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Application.DoEvents()
        Dim ofdXLS As New OpenFileDialog()
        ofdXLS.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ofdXLS.FilterIndex = 1
        ofdXLS.Title = "Import data from Excel file"
        ' The local variable named DialogResult hides the type name inside this method.
        Dim DialogResult As DialogResult = ofdXLS.ShowDialog()
        If DialogResult = DialogResult.OK Then
            Dim lpath As String = ofdXLS.FileName
            catalogo(lpath)

        Else
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Imports entries from the "ENTRADAS" sheet of an Excel workbook through the ACE OLE DB
    ''' provider. Each row with a CLAVE is resolved to its relation and passed to agrega, and guarda
    ''' runs after each row. A clave with no relation ends the loop.
    ''' </summary>
    Private Sub catalogo(fname As String)
        Dim conex As System.Data.OleDb.OleDbConnection
        Dim dataS As DataSet
        Try
            Application.DoEvents()
            ' The chosen path is placed in single quotes inside the OLE DB connection string.
            fname = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & "'; Extended Properties=Excel 8.0;"
            conex = New System.Data.OleDb.OleDbConnection(fname)
            ' The worksheet must be named ENTRADAS; OLE DB addresses a sheet as [name$].
            Dim sql As String = "select * from [ENTRADAS$]"
            Dim oledbAdapt As New System.Data.OleDb.OleDbDataAdapter(sql, conex)
            ' The sheet is read into the first table of the DataSet; a missing file or sheet ends
            ' the import with the exception message.
            oledbAdapt.TableMappings.Add("Table", "Test")
            dataS = New DataSet()
            oledbAdapt.Fill(dataS)
        Catch ex As Exception
            MessageBox.Show("The file is not available, " + ex.Message.ToString)
            Exit Sub
        End Try

        Dim renglon As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Application.DoEvents()

        ' Columns are read by header name, so the sheet needs CLAVE, INVENTARIO, SERIE,
        ' OBSERVACIONES, POSICION, CONDICION, CERRADO, MOTIVO, CANTIDAD, AVISO and DETALLES
        ' headers.
        For Each renglon2 As DataRow In dataS.Tables(0).Rows
            renglon = renglon + 1
            ' Rows with an empty CLAVE are skipped silently.
            If ((renglon2("CLAVE").ToString.Trim.ToUpper).Length > 0) Then
                Dim horaix As String = DateTime.Now.ToString("yyyy-MM-dd hh:mm:ss")
                Application.DoEvents()
                Dim insertTab As String = ""
                insertTab = insertTab & "IF (NOT EXISTS())      "
                insertTab = insertTab & "  BEGIN"
                Dim CLAVE As String = (renglon2("CLAVE").ToString.Trim.ToUpper)
                If CLAVE.Length > 0 Then
                    ' Fetches six relation columns joined with "@": linea, descripcion, marca,
                    ' modelo, llevaserie and modelo_terminal, used at indexes 0 to 5.
                    Dim repuesto = getdatos("select linea, descripcion,marca,modelo,llevaserie, modelo_terminal from tblrelacion where clave  =@p0", 6, CLAVE).Split("@")

                    ' A failed lookup yields two parts or fewer after splitting (for example "-1"
                    ' gives one part). A missing clave stops the whole import, while rows already
                    ' processed remain.
                    If repuesto.Length <= 2 Then
                        MessageBox.Show("No existe la relación con clave = " & CLAVE & ", el proceso se cancelará")
                        Me.Cursor = Cursors.Default
                        Exit For
                    End If
                    Dim LINEA As String = repuesto(0)
                    Dim DESCRIPCION As String = repuesto(1)
                    Dim MARCA As String = repuesto(2)
                    Dim MODELO As String = repuesto(3)
                    Dim LLEVASERIE As String = repuesto(4)
                    Dim MODELO_TERMINAL As String = repuesto(5)
                    Dim INVENTARIO As String = renglon2("INVENTARIO").ToString.Trim.ToUpper
                    If LLEVASERIE.Contains("rue") = True Then
                        If INVENTARIO.StartsWith("SIS") Then

                        End If

                    End If
                    Dim SERIE As String = renglon2("SERIE").ToString.Trim.ToUpper
                    Dim OBSERVACIONES As String = renglon2("OBSERVACIONES").ToString.Trim.ToUpper
                    ' Every imported row goes to pasillo "1" regardless of the sheet.
                    Dim PASILLO As String = "1"
                    Dim POSICION As String = renglon2("POSICION").ToString.Trim.ToUpper
                    Dim CONDICION As String = renglon2("CONDICION").ToString.Trim.ToUpper
                    Dim CERRA As String = renglon2("CERRADO").ToString.Trim.ToUpper
                    Dim MOTIVO As String = renglon2("MOTIVO").ToString.Trim.ToUpper
                    Dim CANTIDAD As String = renglon2("CANTIDAD").ToString.Trim.ToUpper
                    Dim AVISO As String = renglon2("AVISO").ToString.Trim.ToUpper
                    Dim DETALLES As String = renglon2("DETALLES").ToString.Trim.ToUpper
                    Dim FIRMA As String = ""
                    ' Values are passed to agrega already trimmed and upper-cased.
                    agrega(LINEA, DESCRIPCION, MARCA, MODELO, MODELO_TERMINAL, INVENTARIO, SERIE, OBSERVACIONES, PASILLO,
                 POSICION, CONDICION, CANTIDAD, CERRA, MOTIVO, AVISO, DETALLES)
                    ' The grid is saved after each row, so a later failing row does not undo
                    ' earlier ones.
                    Try
                        frmEntradasRef.guarda()
                    Catch ex As Exception

                    End Try
                    If (FIRMA.Contains("Err") = False) Then
                    Else
                        Exit Sub
                    End If
                Else
                    MessageBox.Show("Compruebe que el dato de clave esté completo")

                End If
            End If
        Next renglon2
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Import path for relations without a serial. It requires all four relation values and a
    ''' non-zero quantity. It resolves the condition and position names to ids and adds the item to
    ''' frmEntradasRef with an empty clave, no serial or tag, and "0" for the four relation ids. It
    ''' is called only from agrega.
    ''' </summary>
    Private Sub agregans(ByVal LINEA As String, ByVal DESCRIPCION As String, ByVal MARCA As String, ByVal MODELO As String, ByVal MODELO_TERMINAL As String, ByVal INVENTARIO As String,
                      ByVal SERIE As String, ByVal OBSERVACIONES As String, ByVal PASILLO As String,
                      ByVal POSICION As String, ByVal CONDICION As String, ByVal CANTIDAD As String,
                      ByVal CERRA As String, ByVal MOTIVO As String, ByVal AVISO As String, ByVal DETALLES As String)

        Dim tipoAviso As String = "0"


        Dim strSQL As String = "SELECT llevaserie as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
        ' Checks that the relation exists and reads its serial flag.
        strSQL = getdato(strSQL, "dato", LINEA, DESCRIPCION, MARCA, MODELO)
        ''cuando no existe la relación
        If strSQL.Contains("-1") Then
            MessageBox.Show("No existe relación linea:" & LINEA & ",marca:" & MARCA & ", modelo:" & MODELO & ",desc:" & DESCRIPCION & "")
            Exit Sub
        End If

        ' Any flag containing "rue" becomes "1", with the quantity forced to 1; everything else
        ' becomes "0".
        Dim llevaserie As String = strSQL
        ''cuando la rel dice que SI lleva serie
        If strSQL.Contains("rue") Then
            CANTIDAD = 1
            llevaserie = "1"
        Else
            llevaserie = "0"
        End If

        If DESCRIPCION.Length > 0 And LINEA.Length > 0 And MARCA.Length > 0 And MODELO.Length > 0 Then
            ' Serial and tag are discarded for non-serialized items, so values in the sheet for
            ' them are ignored.
            SERIE = ""
            INVENTARIO = ""


            If Val(CANTIDAD) = 0 Then
                MessageBox.Show("Ingrese la cantidad de refacciones a incluir")
                Exit Sub

            End If
            ' The condition name is looked up for its nuevo flag, converted to "1" or "0".
            Dim nuevo As String = getdato("select nuevo from tblcondiciones where nombre_condicion =@p0", "nuevo", CONDICION)
            If nuevo.Contains("rue") Then
                nuevo = "1"
            Else
                nuevo = "0"
            End If

            Dim strSQLe As String = "SELECT idrelacion as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
            Dim Idrel As String = getdato(strSQLe, "dato", LINEA, DESCRIPCION, MARCA, MODELO)
            ' CERRADO containing "SI" uses MOTIVO as the reason; otherwise DETALLES is used.
            Dim motivor As String = ""
            If CERRA.Contains("SI") Then
                motivor = MOTIVO
            Else
                motivor = DETALLES
            End If
            ' The condition name must exist in tblCondiciones before its id is read.
            Dim condicionID = getdato("select count(idcondiciones) as dato from tblCondiciones where [nombre_condicion] = @p0", "dato", CONDICION)
            If Val(condicionID) > 0 Then

            Else
                MessageBox.Show("Complete las condiciones de la lista")
                Exit Sub

            End If
            condicionID = getdato("select idcondiciones as dato from tblCondiciones where [nombre_condicion] = @p0", "dato", CONDICION)


            ' The position is checked by count first and then fetched by name, so a missing name
            ' stops the row instead of passing an empty id.
            Dim counte = getdato("SELECT count(idposiciones) as dato from tblposiciones WHERE nombre = @p0", "dato", POSICION)
            If (Val(counte) > 0) Then

            Else
                MessageBox.Show("No existe posición")
                Exit Sub

            End If
            Dim idPosicion = getdato("SELECT idposiciones as dato from tblposiciones WHERE  nombre = @p0", "dato", POSICION)



            ' The position id appears in two consecutive arguments, and the AVISO column fills the
            ' last argument.
            frmEntradasRef.agrega("", INVENTARIO, LINEA, DESCRIPCION, MARCA, MODELO, MODELO_TERMINAL, SERIE, CONDICION, CANTIDAD, "0", "0", "0", "0", condicionID, OBSERVACIONES, PASILLO, POSICION, idPosicion, idPosicion, MOTIVO, nuevo, llevaserie, Idrel, tipoAviso, motivor, AVISO)

        Else
            MessageBox.Show("Debe ingresar todos los campos de los combos")
        End If

    End Sub

    ''' <summary>
    ''' Import path for one spreadsheet row. Non-serialized relations go straight to agregans.
    ''' Serialized ones have their inventory tag and serial checked against refacciones, the session
    ''' series list and the frmEntradasRef grid before the item is added.
    ''' </summary>
    Private Sub agrega(ByVal LINEA As String, ByVal DESCRIPCION As String, ByVal MARCA As String, ByVal MODELO As String,
                       ByVal MODELO_TERMINAL As String, ByVal INVENTARIO As String,
                       ByVal SERIE As String, ByVal OBSERVACIONES As String, ByVal PASILLO As String,
                       ByVal POSICION As String, ByVal CONDICION As String, ByVal CANTIDAD As String,
                       ByVal CERRA As String, ByVal MOTIVO As String, ByVal AVISO As String, ByVal DETALLES As String)
        Dim tipoAviso As String = "0"


        ' A "-1" result means no relation matches the four values.
        Dim strSQL As String = "SELECT llevaserie as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
        strSQL = getdato(strSQL, "dato", LINEA, DESCRIPCION, MARCA, MODELO)
        ''cuando no existe la relación
        If strSQL.Contains("-1") Then
            MessageBox.Show("No existe relación linea:" & LINEA & ",marca:" & MARCA & ", modelo:" & MODELO & ",desc:" & DESCRIPCION & "")
            Exit Sub
        End If

        ' Past this branch llevaserie is always "1", so the later llevaserie.Contains("1") tests
        ' are true.
        Dim llevaserie As String = strSQL
        ''cuando la rel dice que SI lleva serie
        If strSQL.Contains("rue") Then
            CANTIDAD = 1
            llevaserie = "1"
        Else
            ' agregans runs its own relation lookup and checks, and this method returns right
            ' after it.
            agregans(LINEA, DESCRIPCION, MARCA, MODELO, MODELO_TERMINAL, INVENTARIO, SERIE, OBSERVACIONES, PASILLO,
                      POSICION, CONDICION, CANTIDAD, CERRA, MOTIVO, AVISO, DETALLES)
            Exit Sub
        End If

        ' All four relation values must be non-empty.
        If DESCRIPCION.Length > 0 And LINEA.Length > 0 And MARCA.Length > 0 And MODELO.Length > 0 Then
            ' Comma-wrapped serial used against the session list, the same way as in addserie.
            Dim serieLista As String = "," & SERIE & ","
            Dim noInventario As String = INVENTARIO
            ''cuando el inventario ya existe con otra serie
            If noInventario.Length > 0 Then
                ' During import, any existing refacción with this inventory number rejects a
                ' serialized row.
                strSQL = "SELECT count(no_inventario) as dato FROM tblrefacciones WHERE no_inventario=@p0"
                strSQL = getdato(strSQL, "dato", noInventario)
                If Val(strSQL) > 0 And llevaserie.Contains("1") Then
                    MessageBox.Show("Ese número de inventario(" & noInventario & ") ha sido asignado a otra refacción, asigne uno nuevo")
                    Exit Sub
                End If
                If (Val(strSQL) > 0) Then
                    ' Checks whether the existing inventory row belongs to the same relation; a
                    ' mismatch is only reported.
                    strSQL = "SELECT idrelacion as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
                    strSQL = getdato(strSQL, "dato", LINEA, DESCRIPCION, MARCA, MODELO)
                    Dim id1 As String = getdato("select count(serie) as dato FROM tblrefacciones where idrel=" & strSQL & " and no_inventario= @p0", "dato", noInventario)
                    If Val(id1) > 0 Then

                    Else
                        MessageBox.Show("Hay un error en el inventario, error de relación, existe una refacción con el mismo inventario")
                    End If
                Else
                    ' A new inventory number must not already be in the entry grid or in an open
                    ' provisional row.
                    If (frmEntradasRef.validainv(noInventario) Or validainve(noInventario)) Then
                        MessageBox.Show("Ese número de inventario(" & INVENTARIO & ") se asigno en la entrada, agregue uno distinto o elimine el dato anterior")
                        Exit Sub
                    Else

                    End If
                End If
            Else
                MessageBox.Show("Ingrese un no. de inventario")
                Exit Sub
            End If

            ' A serialized row must carry a serial longer than one character; otherwise the import
            ' asks for one and stops this row.
            If llevaserie.Contains("1") Then
                If SERIE.Length > 1 And llevaserie.Contains("1") Then
                    ' When the serial already exists, the relation decides the prompt: the same
                    ' relation offers seminuevo (tipoAviso "1"), and a different one asks for
                    ' confirmation (tipoAviso "3").
                    strSQL = "SELECT count(serie) as dato FROM tblrefacciones WHERE serie=@p0"
                    strSQL = getdato(strSQL, "dato", SERIE)
                    If Val(strSQL) > 0 Then
                        strSQL = "SELECT idrelacion as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
                        strSQL = getdato(strSQL, "dato", LINEA, DESCRIPCION, MARCA, MODELO)
                        Dim id1 As String = getdato("select count(serie) as dato FROM tblrefacciones where idrel=" & strSQL & " and serie= @p0", "dato", SERIE)
                        If Val(id1) > 0 Then
                            Dim ans As MsgBoxResult
                            ans = MessageBox.Show("Desea agregar el equipo como seminuevo, ya que actualmente esta dado de alta como refacción?", "TortebexTrack Entrada de refacción", MessageBoxButtons.YesNo)
                            If (ans = DialogResult.Cancel) Then
                                MessageBox.Show("Cancel pressed")
                            ElseIf (ans = DialogResult.No) Then
                                MessageBox.Show("Proceso cancelado, ingrese nuevamente el serie")
                                Exit Sub
                            ElseIf (ans = DialogResult.Yes) Then
                                ' Accepting seminuevo unticks the form's "new" checkbox and marks
                                ' the entry with tipoAviso "1".
                                chisnew.Checked = False
                                tipoAviso = "1"
                            End If


                        Else
                            ' Shown when the serial exists under a different relation; No stops
                            ' the row.
                            Dim ans As MsgBoxResult
                            ans = MessageBox.Show("La serie ingresada ya existe con otros datos de relación(linea,descripcion, marca, modelo), si desea ingresar esta serie coloque el no. de inventario como serie", "TortebexTrack Entrada de refacción", MessageBoxButtons.YesNo)
                            If (ans = DialogResult.Cancel) Then
                                MessageBox.Show("Cancel pressed")
                            ElseIf (ans = DialogResult.No) Then
                                MessageBox.Show("Proceso cancelado, ingrese nuevamente el serie")
                                Exit Sub
                            End If

                            ' Rows with the same relation id and serial are counted again; more
                            ' than one stops the row.
                            tipoAviso = "3"
                            Dim idserie As String = getdato("select count(serie) as dato FROM tblrefacciones where idrel=" & strSQL & " and serie= @p0", "dato", SERIE)
                            If Val(idserie) > 1 Then
                                MessageBox.Show("La serie tiene mas de un articulo registrado, consulte al administrador del sistema")
                                Exit Sub
                            End If

                        End If
                    End If
                Else
                    MessageBox.Show("Este equipo necesita llevar un número de serie para darle entrada")
                    txtserie.Focus()
                    Exit Sub
                End If

            Else

            End If
            ' Unlike addserie, this duplicate check has no length guard.
            If series.Contains(serieLista) Or frmEntradasRef.validaserie(SERIE) Then
                MessageBox.Show("Serie duplicada, ingrese una nueva")
                Exit Sub

            Else
                ' Any row with a serial is limited to quantity 1, and the quantity must also be
                ' non-zero.
                If SERIE.Length > 0 Then
                    If CInt(Val(CANTIDAD)) > 1 Then
                        MessageBox.Show("Si el equipo contiene serie no es posible agregar cantidades superiores a 1")
                        Exit Sub
                    End If

                End If
                If Val(CANTIDAD) = 0 Then
                    MessageBox.Show("Ingrese la cantidad de refacciones a incluir")
                    Exit Sub

                End If
            End If
            ' From here the lookups for nuevo, relation id, reason, condition and position follow
            ' the same rules as in agregans.
            Dim nuevo As String = getdato("select nuevo from tblcondiciones where nombre_condicion =@p0", "nuevo", CONDICION)
            If nuevo.Contains("rue") Then
                nuevo = "1"
            Else
                nuevo = "0"
            End If

            Dim strSQLe As String = "SELECT idrelacion as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
            Dim Idrel As String = getdato(strSQLe, "dato", LINEA, DESCRIPCION, MARCA, MODELO)
            Dim motivor As String = ""
            If CERRA.Contains("SI") Then
                motivor = MOTIVO
            Else
                motivor = DETALLES
            End If
            Dim condicionID = getdato("select count(idcondiciones) as dato from tblCondiciones where [nombre_condicion] = @p0", "dato", CONDICION)
            If Val(condicionID) > 0 Then

            Else
                MessageBox.Show("Complete las condiciones de la lista")
                Exit Sub

            End If
            condicionID = getdato("select idcondiciones as dato from tblCondiciones where [nombre_condicion] = @p0", "dato", CONDICION)


            Dim counte = getdato("SELECT count(idposiciones) as dato from tblposiciones WHERE nombre = @p0", "dato", POSICION)
            If (Val(counte) > 0) Then

            Else
                MessageBox.Show("No existe posición")
                Exit Sub

            End If
            Dim idPosicion = getdato("SELECT idposiciones as dato from tblposiciones WHERE  nombre = @p0", "dato", POSICION)

            ' The clave and terminal model are fetched from the relation for the grid row.
            Dim idcls As String = "SELECT clave as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3"
            idcls = getdato2(idcls, "dato", LINEA, DESCRIPCION, MARCA, MODELO)

            Dim modelof As String = "SELECT modelo_terminal as dato FROM tblrelacion WHERE linea=@p0 and descripcion=@p1 and marca=@p2 and modelo=@p3;"
            modelof = getdato2(modelof, "dato", LINEA, DESCRIPCION, MARCA, MODELO)

            ' Passes "0" for the four relation-combo ids, which exist only when the combos are
            ' used.
            frmEntradasRef.agrega(idcls, INVENTARIO, LINEA, DESCRIPCION, MARCA, MODELO, modelof, SERIE, CONDICION, CANTIDAD, "0", "0", "0", "0", condicionID, OBSERVACIONES, PASILLO, POSICION, idPosicion, idPosicion, MOTIVO, nuevo, llevaserie, Idrel, tipoAviso, motivor, AVISO)
            ' Records the serial in the session list so a later row with the same serial is
            ' caught.
            series = series + "," + SERIE + ","

        Else
            MessageBox.Show("Debe ingresar todos los campos de los combos")
        End If

    End Sub
    Private Sub txtMarca_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtMarca.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enforces an 80-character limit on the motivo text.
    ''' </summary>
    Private Sub txtmotivo_TextChanged(sender As Object, e As EventArgs) Handles txtmotivo.TextChanged
        Dim counte = Val(txtmotivo.Text.Length > 80)
        If Not (counte = 0) Then
            MessageBox.Show("No debe ingresar mas de 80 caracteres")
            Dim motivoText = txtmotivo.Text
            ' Only the last character is removed. Assigning Text raises TextChanged again, so the
            ' shortened text goes through the same check.
            motivoText = motivoText.Substring(0, motivoText.Length - 1)
            txtmotivo.Text = motivoText
        End If
    End Sub

    ''' <summary>
    ''' Same 80-character limit for the detail text.
    ''' </summary>
    Private Sub txtdet_TextChanged(sender As Object, e As EventArgs) Handles txtdet.TextChanged
        Dim counte = Val(txtdet.Text.Length > 80)
        If Not (counte = 0) Then
            MessageBox.Show("No debe ingresar mas de 80 caracteres")
            Dim motivoText = txtdet.Text
            motivoText = motivoText.Substring(0, motivoText.Length - 1)
            txtdet.Text = motivoText
        End If

    End Sub

End Class
