' Windows form that records spare-part requests in tblSolicitudes_Ref, searches them and lets the
' user cancel or export them. Requests come in one at a time from the form's combo boxes or in
' bulk from a spreadsheet. Both routes go through solicita2, which screens the reason with
' valmotivo, checks keys and destination, and calls valida2 to pick the oldest eligible part and
' mark it with estado_ref 11. Requests left without a part keep estado 0 and can later be retried
' by validaUno, validahoy and validaAnteriores, which set them to estado 1. The search tab fills
' DataGridView2, whose selected row drives cancellation and whose contents Button1 exports as
' spreadsheet XML.
Imports System.Data.OleDb
Imports System.Data.SqlClient


Public Class frmSolicitar
    ''' <summary>
    ''' Holds the full SQL text of the latest search built by busca; it is public, so other code can
    ''' read or rerun it.
    ''' </summary>
    Public ultimaConsulta As String = ""
    ''' <summary>
    ''' Id of the request in the row last entered in DataGridView2; RowEnter fills it, and
    ''' btncancelar refuses to go on while it is empty.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Text of the Estado column of that row (NO STOCK, ASIGNADA, CANCELADA or ATENDIDA, as mapped
    ''' in busca), used by btncancelar to ask for confirmation or to stop.
    ''' </summary>
    Dim estado As String = ""
    ''' <summary>
    ''' Recommended part id of the selected row, passed to the cancellation form together with
    ''' idselec.
    ''' </summary>
    Dim idRef_recomendada As String = ""
    ''' <summary>
    ''' Output path for ExportToExcel. Button1_Click must assign it before the export runs, because
    ''' the StreamWriter opens whatever this field holds.
    ''' </summary>
    Dim Flnm As String
    ''' <summary>
    ''' Prepares the form: it hides the first tab, fills the component and destination combos and
    ''' loads the pending requests. Each step swallows its own errors, so a failed load leaves that
    ''' control empty without any message.
    ''' </summary>
    Private Sub frmSolicitar_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The first tab page is removed from the control so it is not shown. The collection that
        ' receives it is local and is dropped when Load ends, and from then on tab indices start
        ' at the former second page.
        Dim pestañasOcultas As New Collection
        With TabControl1.TabPages(0)
            pestañasOcultas.Add(TabControl1.TabPages(0), .Name, Nothing, Nothing)
            TabControl1.Controls.Remove(TabControl1.TabPages(0))
        End With
        Dim consulta As String
        Try
            ' Each combo item shows component, brand and model joined together and carries
            ' clavecom as its value. Because of the inner join, only components with a tblrelacion
            ' row matching clave1 appear.
            consulta = "SELECT concat(componente,' Marca:',marca,' Modelo:',modelo) as dato, clavecom from tblbmc inner join tblrelacion on clave1 = clave  order by componente asc" & vbCrLf
            lfCargarCatalogoIDConsulta(txtclave, "clavecom", "dato", consulta)
        Catch ex As Exception
        End Try


        Try
            ' Destination combo, with value idorigenes and display nombre_origen. solicita2 later
            ' looks destinations up by this display text, not by the id.
            lfCargarCatalogoID(Me.txtdestino, "idorigenes", "nombre_origen", "tblOrigenes")


        Catch ex As Exception

        End Try
        Dim consultaSolicitudes As String
        Try
            ' Pending requests (estado 0, shown as NO STOCK in searches) fill the main grid; the
            ' same query runs again after each single or bulk submission.
            consultaSolicitudes = "  select  linea,descripcion,cant,Fecha_Registro,nombre_origen as Destino,motivo,comentarios,Folio_Laboratorio" & _
            " from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino where estado =0"
            Consultar(consultaSolicitudes)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the description combo with the distinct descriptions of the chosen line; value and
    ''' display are both the description text.
    ''' </summary>
    Private Sub txtlinea_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles txtlinea.SelectedValueChanged
        Dim consulta As String
        consulta = "SELECT distinct(descripcion) as dato from tblrelacion where linea = '" & sqlTexto(txtlinea.Text.Trim) & "' order by descripcion asc"
        lfCargarCatalogoIDConsulta(txtDescripcion, "dato", "dato", consulta)

    End Sub

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears only quantity, comments and reason; the combos and the destination keep their
    ''' selections.
    ''' </summary>
    Private Sub limpia()
        txtcant.Text = ""
        txtcomentarios.Text = ""
        txtmotivo.Text = ""
    End Sub
    ''' <summary>
    ''' Prepares text for a quoted SQL literal by doubling each single quote, so it's becomes it''s;
    ''' Nothing becomes an empty string. The text values built into this form's queries pass through
    ''' here.
    ''' </summary>
    Private Function sqlTexto(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return valor.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Picks one part for a line and description and marks it. Parts whose condition name contains
    ''' REPARA and whose estado_ref is 0 come first: if at least one exists, the oldest by
    ''' fecha_entrada is taken whatever cuantos is. Otherwise parts whose condition contains neither
    ''' BAJA nor DAÑ are counted, and one is taken only when that count reaches cuantos; for example
    ''' cuantos 2 with a count of 1 returns "-1". The chosen part's id is returned as text.
    ''' </summary>
    Function valida(ByVal linea As String, ByVal desc As String, cuantos As Integer, dat As String) As String
        Dim ids As String = ""
        Dim cons As String = "select count(NO_inventario) as dato from tblRefacciones"
        cons += " inner join tblrelacion on idrelacion = idrel"
        cons += " inner join tblCondiciones on idcondiciones = idcondicion"

        cons += " where (nombre_condicion like '%REPARA%') and estado_ref = 0 and linea= '" & sqlTexto(linea) & "' and descripcion = '" & sqlTexto(desc) & "'"
        Dim consulta, dato2
        dato2 = {linea, desc}
        ' getdato2 reads the count as text; Val turns an empty or non-numeric result into 0, which
        ' sends control to the else branch.
        consulta = getdato2(cons, "dato")
        Dim consulta2 As String
        If Val(consulta) >= 1 Then
            consulta2 = "  select TOP 1 idRefacciones from tblRefacciones"
            consulta2 += " inner join tblrelacion on idrelacion = idrel"
            consulta2 += "  inner join tblCondiciones on idcondiciones = idcondicion "
            consulta2 += "  where (nombre_condicion like '%REPARA%') and estado_ref = 0  and linea= '" & sqlTexto(linea) & "' and descripcion = '" & sqlTexto(desc) & "' order by fecha_entrada asc"
            ids = getdato(consulta2, "idRefacciones")
            ' Setting estado_ref to 11 removes the part from both candidate queries, which require
            ' estado_ref = 0, so the next call takes the next oldest part.
            pfExecQuery("update tblRefacciones set estado_ref = 11 where idRefacciones = " & ids & "", Nothing)
            valida = ids
        Else
            consulta2 = "  select TOP 1 idRefacciones from tblRefacciones"
            consulta2 += " inner join tblrelacion on idrelacion = idrel"
            consulta2 += "  inner join tblCondiciones on idcondiciones = idcondicion "
            consulta2 += "  where (nombre_condicion not like '%BAJA%' and nombre_condicion not like '%DAÑ%')  and linea= '" & sqlTexto(linea) & "' and descripcion = '" & sqlTexto(desc) & "' and estado_ref = 0  order by fecha_entrada asc"
            cons = "select count(NO_inventario) as dato from tblRefacciones"
            cons += " inner join tblrelacion on idrelacion = idrel"
            cons += " inner join tblCondiciones on idcondiciones = idcondicion"
            cons += " where (nombre_condicion not like '%BAJA%' and nombre_condicion not like '%DAÑ%') and estado_ref = 0  and estado_ref = 0  and linea= '" & sqlTexto(linea) & "' and descripcion = '" & sqlTexto(desc) & "'"
            ' Replaces the text inch. with a double-quote character in the counting query only;
            ' the selection query in consulta2 is left as built.
            cons = cons.Replace("inch.", """")
            consulta = getdato(cons, "dato")

            ' Only one part is taken even when cuantos is larger; cuantos only sets the minimum
            ' stock the fallback pool must hold.
            If Val(consulta) >= cuantos Then
                ids = getdato(consulta2, "idRefacciones")
                pfExecQuery("update tblRefacciones set estado_ref = 11 where idRefacciones = " & ids & "", Nothing)
                valida = ids
            Else
                ' The string -1 signals that no part was marked and the stock was short.
                valida = "-1"
            End If
        End If


    End Function
    ''' <summary>
    ''' Builds a parenthesised OR filter on tblrelacion.clave from the key list stored in tblbmc for
    ''' one component/subcomponent pair: cual 1 reads column clave1, any other value reads clave2.
    ''' The text is split on backslashes, and only pieces longer than two characters become terms,
    ''' so AB\XYZ\QRST gives (tblrelacion.clave = 'XYZ' or tblrelacion.clave = 'QRST'). When no
    ''' piece qualifies it returns "--1", which valida2 reads as "no keys".
    ''' </summary>
    Function orsclave(ByVal clave1 As String, clave2 As String, cual As Integer) As String
        Dim ids As String = ""
        Dim querys As String()
        If cual = 1 Then
            querys = lfGetColumn("Select clave1 from tblbmc where clavecom='" & sqlTexto(clave1) & "' and clavesub='" & sqlTexto(clave2) & "'").Split("\"c)

        Else
            querys = lfGetColumn("Select clave2 from tblbmc where clavecom='" & sqlTexto(clave1) & "' and clavesub='" & sqlTexto(clave2) & "'").Split("\"c)

        End If
        Dim i As Integer = 0

        Dim total As Integer = querys.Length - 1
        Dim ok As Boolean = False
        For i = 0 To total
            ' Pieces of two characters or fewer are skipped. This includes the empty strings left
            ' by leading, trailing or doubled backslashes.
            If querys(i).Length > 2 Then
                ok = True
                If ids = "" Then
                    ids = " (tblrelacion.clave = '" & sqlTexto(querys(i)) & "'"
                Else
                    ids += " or tblrelacion.clave = '" & sqlTexto(querys(i)) & "'"
                End If

            End If
        Next
        ' The closing parenthesis is added even when nothing matched, but that text is then
        ' discarded because ok stays False.
        ids += ")"
        If ok Then
            orsclave = ids
        Else
            orsclave = "--1"
        End If

    End Function

    ''' <summary>
    ''' Same selection as valida, but candidates are matched through orsclave's key filter instead
    ''' of line and description, and the fallback pool also excludes conditions containing POR
    ''' VERIFICAR. Returns the chosen part id after setting its estado_ref to 11, "-1" when the
    ''' fallback pool is smaller than cuantos, or "-2" when the pair has no usable keys. orsclave
    ''' runs its query each time it is called, up to four times per call with the same arguments.
    ''' </summary>
    Function valida2(ByVal clave As String, clave2 As String, cual As Integer, cuantos As Integer) As String
        Dim ids As String = ""
        Dim cons As String = "select count(NO_inventario) as dato from tblRefacciones"
        cons += " inner join tblrelacion on idrelacion = idrel"
        cons += " inner join tblCondiciones on idcondiciones = idcondicion"
        Dim consulta
        ' The filter is added before the "--1" check. When there are no keys this text ends in
        ' --1, but the function exits before the query is run.
        cons += " where (nombre_condicion like '%REPARA%') and estado_ref = 0 and " & orsclave(clave, clave2, cual)
        If orsclave(clave, clave2, cual).Contains("--1") Then
            ' Callers treat "-2" like any other non-positive result, because Val gives a value
            ' that is not above 0.
            valida2 = "-2"
            Exit Function
        End If
        consulta = getdato2(cons, "dato")
        Dim consulta2 As String
        ' Example: one repairable part with estado_ref 0 and cuantos 3 still returns that part's
        ' id, because this branch needs a count of only 1.
        If Val(consulta) >= 1 Then
            consulta2 = "  select TOP 1 idRefacciones from tblRefacciones" & _
            " inner join tblrelacion on idrelacion = idrel" & _
            "  inner join tblCondiciones on idcondiciones = idcondicion " & _
            "  where (nombre_condicion like '%REPARA%') and estado_ref = 0  and " & orsclave(clave, clave2, cual) & _
            "  order by fecha_entrada asc"
            ids = getdato(consulta2, "idRefacciones")
            pfExecQuery("update tblRefacciones set estado_ref = 11 where idRefacciones = " & ids & "", Nothing)
            valida2 = ids
        Else
            ' Fallback pool: condition names without BAJA, DAÑ or POR VERIFICAR. The TOP 1
            ' selection and the count below use the same filter, so the part taken is one of those
            ' counted.
            consulta2 = "  select TOP 1 idRefacciones from tblRefacciones"
            consulta2 += " inner join tblrelacion on idrelacion = idrel"
            consulta2 += "  inner join tblCondiciones on idcondiciones = idcondicion "
            consulta2 += "  where (nombre_condicion not like '%BAJA%' and nombre_condicion not like '%DAÑ%' and nombre_condicion not like '%POR VERIFICAR%')  and " & orsclave(clave, clave2, cual) & "  and estado_ref = 0  order by fecha_entrada asc"
            cons = "select count(NO_inventario) as dato from tblRefacciones"
            cons += " inner join tblrelacion on idrelacion = idrel"
            cons += " inner join tblCondiciones on idcondiciones = idcondicion"
            cons += " where (nombre_condicion not like '%BAJA%' and nombre_condicion not like '%DAÑ%' and nombre_condicion not like '%POR VERIFICAR%') and estado_ref = 0  and estado_ref = 0  and " & orsclave(clave, clave2, cual) & " "

            cons = cons.Replace("inch.", """")
            consulta = getdato(cons, "dato")

            ' solicita2 always passes 1 here because it inserts single units; the retry routines
            ' pass the quantity stored on the request.
            If Val(consulta) >= cuantos Then
                ids = getdato(consulta2, "idRefacciones")
                pfExecQuery("update tblRefacciones set estado_ref = 11 where idRefacciones = " & ids & "", Nothing)
                valida2 = ids
            Else
                valida2 = "-1"
            End If
        End If


    End Function
    ''' <summary>
    ''' Submits one request from the form fields. An empty quantity defaults to 1 before the check,
    ''' and all six checked fields must contain text, otherwise the user is told to complete them.
    ''' The request goes through solicita2 with mes 1, so results appear as message boxes. Then the
    ''' text boxes are cleared, the pending grid is reloaded and frmpreasignar.cargaasig runs.
    ''' </summary>
    Private Sub tsbNavNext_Click(sender As System.Object, e As System.EventArgs) Handles tsbNavNext.Click
        If txtcant.Text.Length <= 0 Then
            txtcant.Text = "1"
        End If
        ' Line and description are not part of this check. And, unlike AndAlso, evaluates every
        ' operand, which does no harm here because each operand is a plain length test.
        If txtestado.Text.Length > 0 And txtcant.Text.Length > 0 And txtdestino.Text.Length > 0 And txtclave.Text.Length > 0 And txtmotivo.Text.Length > 0 And txtsubclave.Text.Length > 0 Then
        Else
            Me.Cursor = Cursors.Default
            MessageBox.Show("Complete todos los campos")
            Exit Sub
        End If

        ' HTML list of the request details, built from the current field values before limpia
        ' clears them.
        Dim det As String = "Detalles de solicitud:<br>" &
            " <ul>" &
        " <li>Motivo: " & txtmotivo.Text & "</li>" &
        " <li>Linea: " & txtlinea.Text & "</li>" &
        " <li>Descripcion: " & txtDescripcion.Text & "</li>" &
        " <li>Cantidad: " & txtcant.Text & "</li>" &
        " <li>Comentarios: " & txtcomentarios.Text & "</li>" &
        " </ul>"

        ' SelectedValue of txtclave is clavecom and of txtsubclave is clavesub, as loaded by Load
        ' and txtclave_SelectedValueChanged. ToString throws if either combo has no selected
        ' value, even when its text is filled.
        solicita2(txtcant.Text, txtdestino.Text, txtmotivo.Text,
          txtcomentarios.Text, txtclave.SelectedValue.ToString(), txtestado.Text, txtsubclave.SelectedValue.ToString, 1)
        limpia()

        Dim consultaSolicitudes As String
        Try
            consultaSolicitudes = "  select  idSolicitudes_Ref,idRef_recomendada,linea,descripcion,cant,nombre_origen as Destino,motivo,comentarios,Folio_Laboratorio,IIF(estado=0,'NO STOCK',IIF(estado=1,'ASIGNADA',IIF(estado=-1,'CANCELADA','ATENDIDA'))) as Estado" &
           ",Fecha_Registro, fecha_Asignacion from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino where fecha_registro>= " & pfFechaSQL(Now) & "  and fecha_registro<= " & pfFechaSQL(Now)
            ' Reloads the estado 0 requests so new rows that got no part show up at once.
            Dim consultaPendientes As String = "  select  linea,descripcion,cant,Fecha_Registro,nombre_origen as Destino,motivo,comentarios,Folio_Laboratorio" &
            " from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino where estado =0"
            Consultar(consultaPendientes)
        Catch ex As Exception

        End Try
        frmpreasignar.cargaasig()
        txtmotivo.Text = ""
        txtcomentarios.Text = ""
    End Sub
    ''' <summary>
    ''' Decides whether a request with this reason may be created. Any existing row with the same
    ''' reason in estado 0 or 1 blocks it: Fecha_registro is set to now on every row with that
    ''' reason (only when the reason is longer than one character), and False is returned. If only
    ''' estado 2 rows exist, the user sees the latest registration date and answers Yes to go on or
    ''' No to cancel. With no matching rows it returns True.
    ''' </summary>
    Function valmotivo(motivo As String) As Boolean
        Dim ok As Boolean = True
        If Val(getdato("select count(motivo) as dato from tblSolicitudes_Ref where motivo='" & sqlTexto(motivo) & "' and estado=0", "dato")) > 0 Then
            If motivo.Length > 1 Then
                ' The update has no estado filter, so rows of any state that share the reason get
                ' the new date too.
                pfExecQuery("update tblSolicitudes_Ref set Fecha_registro=" & pfFechaSQL(Now) & " where motivo='" & sqlTexto(motivo) & "'", Nothing)
            End If
            Return False
        End If
        If Val(getdato("select count(motivo) as dato from tblSolicitudes_Ref where motivo='" & sqlTexto(motivo) & "' and estado=1", "dato")) > 0 Then
            If motivo.Length > 1 Then
                pfExecQuery("update tblSolicitudes_Ref set Fecha_registro=" & pfFechaSQL(Now) & " where motivo='" & sqlTexto(motivo) & "'", Nothing)
            End If
            Return False
        End If
        If Val(getdato("select count(motivo) as dato from tblSolicitudes_Ref where motivo='" & sqlTexto(motivo) & "' and estado=2", "dato")) > 0 Then
            ' Rows are sorted newest first, and the date read here is shown in the prompt.
            Dim fech As String = getdato("select Fecha_Registro as dato from tblSolicitudes_Ref where motivo='" & sqlTexto(motivo) & "' and estado=2 order by Fecha_Registro Desc", "dato")
            Dim resp As Integer = MessageBox.Show("El motivo ya fue registrado anteriormente(" & motivo & ") en la fecha " & fech & ", desea incluir esta nueva solicitud?", "TortebexTrack Solicitud de refacciones", MessageBoxButtons.YesNo)
            If resp = DialogResult.Cancel Then
                ok = False
            ElseIf resp = DialogResult.No Then
                MessageBox.Show("Solicitud cancelada")
                ok = False
            ElseIf resp = DialogResult.Yes Then
                ok = True
            End If

        End If
        Return ok
    End Function
    ''' <summary>
    ''' Creates request rows for one component/subcomponent pair. The quantity is split into single
    ''' units: the loop runs Val(cant) times, at least once, and each pass inserts with cant 1. Each
    ''' pass checks the key, destination and pair, asks valida2 for a part, and inserts with estado
    ''' 1 and the part id when one was found, or with estado 0 and the negative code otherwise. A
    ''' second row with cual 2 follows when the pair's clave2 column has more than two characters.
    ''' mes 1 reports through message boxes; other values log successes in ListBox1.
    ''' </summary>
    Public Sub solicita2(ByVal cant As String, ByVal destino As String, ByVal motivo As String, ByVal comentarios As String,
                     ByVal clave As String, ByVal sta As String, clavesub As String, ByVal mes As Integer)
        Dim query As String = ""


        ' valmotivo runs once before the loop, so rows inserted by earlier passes do not block
        ' later passes of the same call, and any prompt appears only once.
        Dim oksol As Boolean = valmotivo(motivo)
        Dim linea As String = ""
        Dim nomrefaccion As String = ""
        Try
            ' Line and description of the first row come from the tblrelacion row joined on
            ' clave1. If the lookup fails they stay empty and are inserted as empty text.
            linea = getdato("SELECT linea as dato FROM tblbmc inner join tblrelacion rel1 on rel1.clave = clave1  where clavecom='" & sqlTexto(clave) & "' and clavesub = '" & sqlTexto(clavesub) & "'", "dato")
            nomrefaccion = getdato("SELECT descripcion as dato FROM tblbmc inner join tblrelacion rel1 on rel1.clave = clave1  where clavecom='" & sqlTexto(clave) & "' and clavesub = '" & sqlTexto(clavesub) & "'", "dato")
        Catch ex As Exception
        End Try
        ' The user id comes from lfidUser applied to the user name in the application's registry
        ' settings. An empty result is reported but processing goes on, and Val turns it into 0 in
        ' the inserts.
        Dim idfun As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        If idfun.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
        End If

        Dim r As Integer = 0

        ' cant is a String: Val gives a number that is turned back into text, so "3" stays 3 and
        ' non-numeric text becomes 0, which the next check raises to 1.
        cant = Val(cant)
        If cant = 0 Then
            cant = 1
        End If
        ' The upper bound is evaluated once, when the loop starts, so setting cant to 1 inside
        ' does not shorten it. With cant 3 there are three passes, each inserting a quantity of 1
        ' and asking valida2 for one part.
        For r = 1 To cant
            cant = 1
            If oksol = True Then 'No existe en solicitudes con ese motivo
                ' Checks run in order: clavecom must exist in tblbmc, then the destination name
                ' must exist in tblorigenes. Each failure shows its own message, and that pass
                ' ends without inserting.
                If Val(getdato("select count(clavecom) as dato from tblbmc where clavecom='" & sqlTexto(clave) & "'", "dato")) > 0 Then
                    If Val(getdato("select count(idorigenes) as dato from tblorigenes where nombre_origen='" & sqlTexto(destino) & "'", "dato")) > 0 Then
                        ' When both keys are longer than one character, the full path with a
                        ' relation check runs; otherwise the shorter branch further down inserts
                        ' without checking the pair.
                        If clave.Length > 1 And clavesub.Length > 1 Then
                            If Val(getdato("SELECT count(linea) as dato FROM tblbmc inner join tblrelacion rel1 on rel1.clave = clave1  where clavecom='" & sqlTexto(clave) & "' and clavesub = '" & sqlTexto(clavesub) & "'", "dato")) > 0 Then
                                Dim iddesti As String = getdato("select idorigenes as dato from tblorigenes where nombre_origen='" & sqlTexto(destino) & "'", "dato")

                                ' valida2 marks the part (estado_ref 11) before the insert, so a
                                ' failed insert still leaves the part marked.
                                Dim idrecom As String = valida2(clave, clavesub, 1, cant)

                                ' Val of "-1" or "-2" is negative, so those codes lead to the
                                ' estado 0 insert and are stored in idRef_recomendada. The retry
                                ' routines later select only rows with idRef_recomendada <= 0.
                                If Val(idrecom) > 0 Then
                                    ' Folio_Laboratorio is written as '0', cant_original repeats
                                    ' cant, estado_maquina holds the status text sta, estado 1
                                    ' means assigned, and cual records which key column (1 or 2)
                                    ' the row was built from.
                                    query = "insert into tblSolicitudes_Ref(Fecha_Registro,cant,idresp,motivo,idDestino,comentarios,Folio_Laboratorio,linea,descripcion,cant_original,estado_maquina,idRef_recomendada,estado,clave1,clave2,cual)"
                                    query += "values(" & pfFechaSQL(Now) & "," & cant & "," & Val(idfun).ToString & ",'" & sqlTexto(motivo) & "'," & iddesti & ",'" & sqlTexto(comentarios) & "','" & "0" & "','" & sqlTexto(linea) & "','" & sqlTexto(nomrefaccion) & "'," & cant & ",'" & sqlTexto(sta) & "'," & idrecom & ",1,'" & sqlTexto(clave) & "','" & sqlTexto(clavesub) & "',1)"
                                Else
                                    query = "insert into tblSolicitudes_Ref(Fecha_Registro,cant,idresp,motivo,idDestino,comentarios,Folio_Laboratorio,linea,descripcion,cant_original,estado_maquina,idRef_recomendada,estado,clave1,clave2,cual)"
                                    query += "values(" & pfFechaSQL(Now) & "," & cant & "," & Val(idfun).ToString & ",'" & sqlTexto(motivo) & "'," & iddesti & ",'" & sqlTexto(comentarios) & "','" & "0" & "','" & sqlTexto(linea) & "','" & sqlTexto(nomrefaccion) & "'," & cant & ",'" & sqlTexto(sta) & "'," & idrecom & ",0,'" & sqlTexto(clave) & "','" & sqlTexto(clavesub) & "',1)"
                                End If

                                ' The insert counts as successful when the text of pfExecQuery's
                                ' return contains a 1. This first message box appears whatever mes
                                ' is.
                                If CStr(pfExecQuery(query, Nothing)).Contains("1") Then
                                    MessageBox.Show("Solicitud elaborada de: " & clave)

                                Else
                                    MessageBox.Show("Er Cons: " & clave)
                                End If
                                ' Second output: when the pair's clave2 column has more than two
                                ' characters, a second row is built from the clave2 relation with
                                ' cual 2, reusing destination, reason and quantity.
                                If getdato("SELECT clave2 as dato FROM tblbmc   where clavecom='" & sqlTexto(clave) & "' and clavesub = '" & sqlTexto(clavesub) & "'", "dato").Length > 2 Then
                                    'segunda salida
                                    Try
                                        linea = getdato("SELECT linea as dato FROM tblbmc inner join tblrelacion rel1 on rel1.clave = clave2  where clavecom='" & sqlTexto(clave) & "' and clavesub = '" & sqlTexto(clavesub) & "'", "dato")
                                        nomrefaccion = getdato("SELECT descripcion as dato FROM tblbmc inner join tblrelacion rel1 on rel1.clave = clave2  where clavecom='" & sqlTexto(clave) & "' and clavesub = '" & sqlTexto(clavesub) & "'", "dato")
                                    Catch ex As Exception
                                    End Try
                                    iddesti = getdato("select idorigenes as dato from tblorigenes where nombre_origen='" & sqlTexto(destino) & "'", "dato")

                                    ' cual 2 makes orsclave read clave2, so the part is matched
                                    ' against the second key list.
                                    idrecom = valida2(clave, clavesub, 2, cant)

                                    If Val(idrecom) > 0 Then
                                        query = "insert into tblSolicitudes_Ref(Fecha_Registro,cant,idresp,motivo,idDestino,comentarios,Folio_Laboratorio,linea,descripcion,cant_original,estado_maquina,idRef_recomendada,estado,clave1,clave2,cual)"
                                        query += "values(" & pfFechaSQL(Now) & "," & cant & "," & Val(idfun).ToString & ",'" & sqlTexto(motivo) & "'," & iddesti & ",'" & sqlTexto(comentarios) & "','" & "0" & "','" & sqlTexto(linea) & "','" & sqlTexto(nomrefaccion) & "'," & cant & ",'" & sqlTexto(sta) & "'," & idrecom & ",1,'" & sqlTexto(clave) & "','" & sqlTexto(clavesub) & "',2)"
                                    Else
                                        query = "insert into tblSolicitudes_Ref(Fecha_Registro,cant,idresp,motivo,idDestino,comentarios,Folio_Laboratorio,linea,descripcion,cant_original,estado_maquina,idRef_recomendada,estado,clave1,clave2,cual)"
                                        query += "values(" & pfFechaSQL(Now) & "," & cant & "," & Val(idfun).ToString & ",'" & sqlTexto(motivo) & "'," & iddesti & ",'" & sqlTexto(comentarios) & "','" & "0" & "','" & sqlTexto(linea) & "','" & sqlTexto(nomrefaccion) & "'," & cant & ",'" & sqlTexto(sta) & "'," & idrecom & ",0,'" & sqlTexto(clave) & "','" & sqlTexto(clavesub) & "',2)"
                                    End If

                                    If CStr(pfExecQuery(query, Nothing)).Contains("1") Then
                                        If mes = 1 Then
                                            MessageBox.Show("Solicitud elaborada de: " & clave)
                                        Else
                                            ListBox1.Items.Add("ok:" & clave)
                                        End If
                                    Else
                                        MessageBox.Show("Er Cons: " & clave)
                                    End If
                                End If
                            Else
                                MessageBox.Show("Error componente relación subcomponente: " & clave & " / " & clavesub)

                            End If
                        Else
                            ' Short-key branch: the pair is not checked against tblrelacion, and
                            ' line and description still come from the lookup made before the
                            ' loop, which may have found nothing.
                            Dim iddesti As String = getdato("select idorigenes as dato from tblorigenes where nombre_origen='" & sqlTexto(destino) & "'", "dato")

                            Dim clave1 As String = getdato("select clave1 as dato from tblbmc where clavecom='" & sqlTexto(clave) & "'", "dato")
                            Dim idrecom As String = valida2(clave, clavesub, 1, cant)

                            If Val(idrecom) > 0 Then
                                query = "insert into tblSolicitudes_Ref(Fecha_Registro,cant,idresp,motivo,idDestino,comentarios,Folio_Laboratorio,linea,descripcion,cant_original,estado_maquina,idRef_recomendada,estado,clave1,clave2,cual)"
                                query += "values(" & pfFechaSQL(Now) & "," & cant & "," & Val(idfun).ToString & ",'" & sqlTexto(motivo) & "'," & iddesti & ",'" & sqlTexto(comentarios) & "','" & "0" & "','" & sqlTexto(linea) & "','" & sqlTexto(nomrefaccion) & "'," & cant & ",'" & sqlTexto(sta) & "'," & idrecom & ",1,'" & sqlTexto(clave) & "','" & sqlTexto(clavesub) & "',1)"
                            Else
                                query = "insert into tblSolicitudes_Ref(Fecha_Registro,cant,idresp,motivo,idDestino,comentarios,Folio_Laboratorio,linea,descripcion,cant_original,estado_maquina,idRef_recomendada,estado,clave1,clave2,cual)"
                                query += "values(" & pfFechaSQL(Now) & "," & cant & "," & Val(idfun).ToString & ",'" & sqlTexto(motivo) & "'," & iddesti & ",'" & sqlTexto(comentarios) & "','" & "0" & "','" & sqlTexto(linea) & "','" & sqlTexto(nomrefaccion) & "'," & cant & ",'" & sqlTexto(sta) & "'," & idrecom & ",0,'" & sqlTexto(clave) & "','" & sqlTexto(clavesub) & "',1)"
                            End If

                            If CStr(pfExecQuery(query, Nothing)).Contains("1") Then
                                If mes = 1 Then
                                    MessageBox.Show("Solicitud elaborada de: " & clave)
                                Else
                                    ListBox1.Items.Add("ok:" & clave)
                                End If
                            Else
                                MessageBox.Show("Er Cons: " & clave)
                            End If

                            ' Here clave2 is read by clavecom alone, without clavesub; the line
                            ' and description queries that follow still filter by clavesub.
                            If getdato("SELECT clave2 as dato FROM tblbmc  where clavecom='" & sqlTexto(clave) & "'", "dato").Length > 2 Then
                                'segunda salida
                                Try
                                    linea = getdato("SELECT linea as dato FROM tblbmc inner join tblrelacion rel1 on rel1.clave = clave2  where clavecom='" & sqlTexto(clave) & "' and clavesub = '" & sqlTexto(clavesub) & "'", "dato")
                                    nomrefaccion = getdato("SELECT descripcion as dato FROM tblbmc inner join tblrelacion rel1 on rel1.clave = clave2  where clavecom='" & sqlTexto(clave) & "' and clavesub = '" & sqlTexto(clavesub) & "'", "dato")
                                Catch ex As Exception
                                End Try
                                iddesti = getdato("select idorigenes as dato from tblorigenes where nombre_origen='" & sqlTexto(destino) & "'", "dato")
                                idrecom = valida2(clave, clavesub, 2, cant)

                                If Val(idrecom) > 0 Then
                                    query = "insert into tblSolicitudes_Ref(Fecha_Registro,cant,idresp,motivo,idDestino,comentarios,Folio_Laboratorio,linea,descripcion,cant_original,estado_maquina,idRef_recomendada,estado,clave1,clave2,cual)"
                                    query += "values(" & pfFechaSQL(Now) & "," & cant & "," & Val(idfun).ToString & ",'" & sqlTexto(motivo) & "'," & iddesti & ",'" & sqlTexto(comentarios) & "','" & "0" & "','" & sqlTexto(linea) & "','" & sqlTexto(nomrefaccion) & "'," & cant & ",'" & sqlTexto(sta) & "'," & idrecom & ",1,'" & sqlTexto(clave) & "','" & sqlTexto(clavesub) & "',2)"
                                Else
                                    query = "insert into tblSolicitudes_Ref(Fecha_Registro,cant,idresp,motivo,idDestino,comentarios,Folio_Laboratorio,linea,descripcion,cant_original,estado_maquina,idRef_recomendada,estado,clave1,clave2,cual)"
                                    query += "values(" & pfFechaSQL(Now) & "," & cant & "," & Val(idfun).ToString & ",'" & sqlTexto(motivo) & "'," & iddesti & ",'" & sqlTexto(comentarios) & "','" & "0" & "','" & sqlTexto(linea) & "','" & sqlTexto(nomrefaccion) & "'," & cant & ",'" & sqlTexto(sta) & "'," & idrecom & ",0,'" & sqlTexto(clave) & "','" & sqlTexto(clavesub) & "',2)"

                                End If


                                If CStr(pfExecQuery(query, Nothing)).Contains("1") Then
                                    If mes = 1 Then
                                        MessageBox.Show("Solicitud elaborada de: " & clave)
                                    Else
                                        ListBox1.Items.Add("ok:" & clave)
                                    End If
                                Else
                                    MessageBox.Show("Er Cons: " & clave)
                                End If
                            End If
                        End If

                    Else
                        MessageBox.Show("Error destino: " & destino)
                    End If
                Else
                    MessageBox.Show("Error clave bmc: " & clave)
                End If

            Else
                ' Blocked reason: nothing is inserted. Instead validaUno retries stock assignment
                ' for the pending rows that already hold this reason. Because oksol does not
                ' change, every pass of the loop repeats this.
                If mes = 1 Then
                    MessageBox.Show("El motivo ha sido registrado: " & motivo & " se validará que existan refacciones")
                Else
                    ListBox1.Items.Add("Omisión:" & motivo & "->reasignar")
                End If

                validaUno(motivo)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs a query through a new SqlDataAdapter on the connection string from AccesoBD.Cadena and
    ''' binds the first table to Grid. On error the message is shown and the grid keeps its previous
    ''' data. lbltot shows the grid's row count minus one, so 6 grid rows give Total: 5.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Me.Cursor = Cursors.WaitCursor
        Dim Con As New AccesoBD
        Dim cn As String = ""
        Dim consulta1 As String = ""
        consulta1 = consulta
        cn = Con.Cadena
        Dim da As New SqlDataAdapter(consulta1, cn)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            ' The adapter is disposed on both paths; the DataSet stays referenced through the grid
            ' binding.
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try

            lbltot.Text = "Total: " & CStr(Val(CStr(Grid.Rows.Count - 1)))
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same as Consultar, but binds DataGridView2, the search results grid, and sets no total.
    ''' </summary>
    Sub Consultar2(ByVal consulta As String)
        Me.Cursor = Cursors.WaitCursor
        Dim Con As New AccesoBD
        Dim cn As String = ""
        Dim consulta1 As String = ""
        consulta1 = consulta
        cn = Con.Cadena
        Dim da As New SqlDataAdapter(consulta1, cn)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            DataGridView2.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds and runs the search for DataGridView2. The select resolves the inventory numbers and
    ''' terminal models of the recommended and assigned parts, the users who created and cancelled
    ''' the request, and maps estado to text. With text in the folio box, rows are filtered only by
    ''' a reason containing that text; otherwise by the dti..dtf registration range plus the
    ''' checkbox state filter. The SQL is stored in ultimaConsulta and txtconsulta before it runs.
    ''' </summary>
    Private Sub busca()
        ' A folio box containing this fixed text only reveals txtconsulta, which shows the
        ' generated SQL, and runs no search.
        If txtbfolio.Text.Contains("iro1203") Then
            txtconsulta.Visible = True
            Exit Sub
        End If
        Dim consultaSolicitudes As String
        consultaSolicitudes = "   select  idSolicitudes_Ref,idRef_recomendada,r1.no_inventario as Refaccion_Recomendada,r2.no_inventario as Refaccion_Asignada,tblSolicitudes_Ref.linea,rr1.modelo_terminal AS ModTerm_Ref_Rec,rr2.modelo_terminal AS ModTerm_Ref_Asig,cant,tblSolicitudes_Ref.descripcion,nombre_origen as Destino,tblSolicitudes_Ref.motivo,comentarios,Folio_Laboratorio,IIF(tblSolicitudes_Ref.estado=0,'NO STOCK',IIF(tblSolicitudes_Ref.estado=1,'ASIGNADA',IIF(tblSolicitudes_Ref.estado=-1,'CANCELADA','ATENDIDA'))) as Estado" & _
           ",Fecha_Registro, fecha_Asignacion,motivo_cancelacion,f1.funNombre_Usuario as Usuario_Genera,f2.funNombre_Usuario as Usuario_Cancela from tblSolicitudes_Ref "
        ' Left joins keep requests that have no creating user, no cancelling user or no
        ' recommended or assigned part. The inner join on tblorigenes drops requests whose
        ' destination id has no tblorigenes row.
        consultaSolicitudes &= " inner join tblorigenes on idorigenes = idDestino " &
        "left join tblFuncionarios f1 on f1.funId=idresp " &
        "left join tblFuncionarios f2 on f2.funId=idcancel " &
        "left join tblRefacciones r1 on r1.idRefacciones = idRef_recomendada " &
        "left join tblRefacciones r2 on r2.idRefacciones = idRef_asignada " &
        "left join tblrelacion rr2 on r2.idrel = rr2.idrelacion " &
        "left join tblrelacion rr1 on r1.idrel = rr1.idrelacion"

        Dim cond As String = ""
        Dim hayCondicion As Boolean = False
        ' Each checked box adds one estado to an OR list: box 1 adds 0, box 2 adds 1 and box 3
        ' adds 2. With boxes 1 and 3 checked the suffix becomes and ( estado=0 or estado=2 ). With
        ' no box checked there is no state filter, and only then do cancelled rows (-1) appear.
        If CheckBox1.Checked Then
            cond += " tblSolicitudes_Ref.estado=0 "
            hayCondicion = True
        End If
        If CheckBox2.Checked Then
            If hayCondicion = True Then
                cond += " or tblSolicitudes_Ref.estado=1 "
            Else
                cond += " tblSolicitudes_Ref.estado=1 "
            End If
            hayCondicion = True
        End If
        If CheckBox3.Checked Then
            If hayCondicion = True Then
                cond += " or tblSolicitudes_Ref.estado=2 "
            Else
                cond += " tblSolicitudes_Ref.estado=2 "
            End If
            hayCondicion = True
        End If

        If hayCondicion = True Then
            cond = " and (" & cond & ")"
        End If

        ' The reason search ignores dates and checkboxes, because cond is appended only in the
        ' else branch.
        If txtbfolio.Text.Length > 0 Then
            consultaSolicitudes &= " where tblSolicitudes_Ref.motivo like '%" & sqlTexto(txtbfolio.Text) & "%'"
        Else
            consultaSolicitudes &= " where fecha_registro>=" & FechaSQLinicio(dti.Value) & " and fecha_registro<=" & FechaSQLfin(dtf.Value) & cond
        End If
        ultimaConsulta = consultaSolicitudes
        txtconsulta.Text = consultaSolicitudes
        consult(consultaSolicitudes)
    End Sub
    Private Sub cmdBusquedaNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdBusquedaNext.Click
        busca()
    End Sub
    ''' <summary>
    ''' Both steps swallow errors; hiding the two id columns fails quietly when the query did not
    ''' return them. The columns are hidden rather than removed, so RowEnter can still read them.
    ''' </summary>
    Sub consult(consulta As String)
        Try
            Consultar2(consulta)
        Catch ex As Exception
        End Try
        Try
            DataGridView2.Columns("idSolicitudes_Ref").Visible = False
            DataGridView2.Columns("idRef_recomendada").Visible = False
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Bulk import: switches TabControl1 to index 1 (counted after Load removed the first page),
    ''' clears ListBox1, asks for a workbook and passes it to catalogobmc. Cancelling the dialog
    ''' returns before the pending grid is refreshed. DoEvents lets the log line paint before the
    ''' dialog opens.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As System.Object, e As System.EventArgs) Handles tsbExportarListado.Click
        TabControl1.SelectedIndex = 1
        Try
            ListBox1.Items.Clear()
        Catch ex As Exception
        End Try
        Try
            ListBox1.Items.Add("Importando ordenes de compra...")
        Catch ex As Exception
        End Try
        Application.DoEvents()
        Dim objDialog As OpenFileDialog
        objDialog = New OpenFileDialog
        objDialog.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        objDialog.FilterIndex = 1
        objDialog.Title = "Import data from Excel file"

        If objDialog.ShowDialog() = DialogResult.OK Then
            Dim fname As String
            fname = objDialog.FileName
            catalogobmc(fname)

        Else
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
        limpia()
        Dim consultaSolicitudes As String
        Try
            consultaSolicitudes = "  select  linea,descripcion,cant,Fecha_Registro,nombre_origen as Destino,motivo,comentarios,Folio_Laboratorio" & _
                    " from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino where estado =0"
            Consultar(consultaSolicitudes)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Reads sheet SOLICITUDES of the chosen workbook through the ACE OLE DB provider into a
    ''' DataSet and turns each row into requests through solicita2 with mes 0. Rows are handled in
    ''' two passes: first those whose STATUS contains FUERA, then all the others, so the first group
    ''' is served from stock first. Rows whose second column is blank are skipped. Each row's
    ''' component is matched in tblbmc with subcomponent N/A to get clavecom and clavesub.
    ''' </summary>
    Private Sub catalogobmc(ByVal fname As String)
        Dim cn As OleDbConnection
        Dim dscmd As OleDbDataAdapter
        Dim ds As DataSet
        Try
            ListBox1.Items.Add("Conectando con archivo...")
            Application.DoEvents()
            ' The file path goes between single quotes inside the connection string. An error
            ' while opening or reading shows a message and ends the import before the cursor
            ' changes.
            cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & "'; Extended Properties=Excel 8.0;")
            dscmd = New OleDbDataAdapter("select * from [SOLICITUDES$]", cn)
            dscmd.TableMappings.Add("Table", "Test")
            ds = New DataSet
            dscmd.Fill(ds)
        Catch ex As Exception
            MessageBox.Show("The file is not available, " & ex.Message.ToString)
            Exit Sub
        End Try
        Dim contado As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        ListBox1.Items.Add("Conectado")
        Application.DoEvents()
        Application.DoEvents()
        Dim con As Integer = 0
        ' con 0 is the FUERA pass and con 1 is the rest; contado counts rows over both passes, so
        ' each row is counted twice.
        For con = 0 To 1


            For Each row As DataRow In ds.Tables(0).Rows
                contado += 1
                ' row(1) is the second column by position, while the other columns are read by
                ' their headers STATUS, COMPONENTE, CANTIDAD, DESTINO, MOTIVO and COMENTARIOS.
                ' STATUS is read before the guarded COMPONENTE read, so a missing STATUS header
                ' raises an exception that is not caught in this method.
                If row(1).ToString.Trim.ToUpper.Length > 0 Then
                    Dim stade As String = row("STATUS").ToString.Trim.ToUpper
                    If con = 0 Then
                        If stade.Contains("FUERA") Then
                            Dim ahora As Date = Date.Now
                            Dim fechaactual As String = ahora.ToString("yyyy-MM-dd hh:mm:ss")
                            Application.DoEvents()
                            Dim sql As String = "" & "IF (NOT EXISTS()) " & "  BEGIN"
                            Dim compo As String
                            Try
                                ' Only this column read is guarded. If it fails, the import stops
                                ' and restores the cursor, and requests already created from
                                ' earlier rows remain stored.
                                compo = row("COMPONENTE").ToString.Trim.ToUpper

                            Catch ex As Exception
                                MessageBox.Show("Verifique que los datos del archivo esten completos")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End Try

                            Dim cant As String = row("CANTIDAD").ToString.Trim.ToUpper
                            Dim dest As String = row("DESTINO").ToString.Trim.ToUpper
                            Dim motivo As String = row("MOTIVO").ToString.Trim.ToUpper
                            Dim comento As String = row("COMENTARIOS").ToString.Trim.ToUpper
                            Dim componente As String = row("COMPONENTE").ToString.Trim.ToUpper
                            Dim sta As String = row("STATUS").ToString.Trim.ToUpper
                            ' Imported rows always use the subcomponent named N/A.
                            Dim clavesub As String = "N/A"
                            ' Convert.ToInt32 reads the match count; the two lookups that follow
                            ' read clavecom and clavesub of the matching tblbmc row.
                            If Convert.ToInt32(getdato2("select count(*) as dato from tblbmc where componente = '" & sqlTexto(componente) & "' and subcomponente = '" & clavesub & "' ", "dato")) > 0 Then
                                Dim clave1, clave2 As String
                                clave1 = getdato2("select clavecom as dato from tblbmc where componente = '" & sqlTexto(componente) & "' and subcomponente = '" & clavesub & "' ", "dato")
                                clave2 = getdato2("select clavesub as dato from tblbmc where componente = '" & sqlTexto(componente) & "' and subcomponente = '" & clavesub & "' ", "dato")
                                ' With mes 0, successes go to ListBox1 instead of message boxes,
                                ' except the first-output message inside solicita2, which always
                                ' shows.
                                solicita2(cant, dest, motivo, comento, clave1, sta, clave2, 0)
                            Else
                                MessageBox.Show("NO EXISTE LA RELACIÓN " & componente & " / " & clavesub)
                            End If
                        End If

                    Else
                        If Not stade.Contains("FUERA") Then
                            Dim ahora As Date = Date.Now
                            Dim fechaactual As String = ahora.ToString("yyyy-MM-dd hh:mm:ss")
                            Application.DoEvents()
                            Dim sql As String = "" & "IF (NOT EXISTS()) " & "  BEGIN"
                            Dim compo As String
                            Try
                                compo = row("COMPONENTE").ToString.Trim.ToUpper

                            Catch ex As Exception
                                MessageBox.Show("Verifique que los datos del archivo esten completos")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End Try

                            Dim cant As String = row("CANTIDAD").ToString.Trim.ToUpper
                            Dim dest As String = row("DESTINO").ToString.Trim.ToUpper
                            Dim motivo As String = row("MOTIVO").ToString.Trim.ToUpper
                            Dim comento As String = row("COMENTARIOS").ToString.Trim.ToUpper
                            Dim componente As String = row("COMPONENTE").ToString.Trim.ToUpper
                            Dim sta As String = row("STATUS").ToString.Trim.ToUpper
                            Dim clavesub As String = "N/A"
                            ' In the second pass valmotivo is also called here. Its return value
                            ' is ignored, but it may still re-date rows or prompt the user, and
                            ' solicita2 calls it again for the same reason.
                            valmotivo(motivo)
                            If Convert.ToInt32(getdato2("select count(*) as dato from tblbmc where componente = '" & sqlTexto(componente) & "' and subcomponente = '" & clavesub & "' ", "dato")) > 0 Then
                                Dim clave1, clave2 As String
                                clave1 = getdato2("select clavecom as dato from tblbmc where componente = '" & sqlTexto(componente) & "' and subcomponente = '" & clavesub & "' ", "dato")
                                clave2 = getdato2("select clavesub as dato from tblbmc where componente = '" & sqlTexto(componente) & "' and subcomponente = '" & clavesub & "' ", "dato")
                                solicita2(cant, dest, motivo, comento, clave1, sta, clave2, 0)
                            Else
                                MessageBox.Show("NO EXISTE LA RELACIÓN " & componente & " / " & clavesub)
                            End If
                        End If
                    End If

                End If
            Next
        Next
        ' Runs after both passes have finished; the final message box marks the end of the import.
        ListBox1.Items.Add("Importación finalizada")
        Application.DoEvents()
        Me.Cursor = Cursors.Default
        MessageBox.Show("Proceso finalizado")
    End Sub

    ''' <summary>
    ''' Retries stock for the pending rows (estado 0, idRef_recomendada &lt;= 0) with the given
    ''' reason, using the keys and cual stored on each row. The FUERA pass comes first, then the
    ''' rest. When valida2 returns a positive id, the row gets that id as idRef_recomendada and
    ''' estado 1. An error in one row, such as an empty cual, is caught and that row is skipped.
    ''' </summary>
    Sub validaUno2(orden As String)
        Dim consulta As String = "  select  idSolicitudes_Ref,estado_maquina,linea,descripcion,cant,cant_original,Fecha_Registro,nombre_origen as Destino,motivo,comentarios,Folio_Laboratorio,tblSolicitudes_Ref.clave1 as c1,tblSolicitudes_Ref.clave2 as c2,tblSolicitudes_Ref.cual as cual" &
        " from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino  where estado =0 and idRef_recomendada<=0 and motivo='" & sqlTexto(orden) & "' order by motivo asc"
        Dim command As New SqlCommand
        ' The connection from pfAbrirConexionEx is opened here and passed to pfExecQuerySelect.
        ' command is set up on it, but the select goes through that helper.
        Dim connection As SqlConnection = pfAbrirConexionEx()
        connection.Open()
        command.Connection = connection
        command.CommandType = CommandType.Text

        Dim newdt As DataTable
        newdt = pfExecQuerySelect(consulta, connection).Tables(0)
        Dim cant2 As Integer = 0
        Dim min As Integer = 0
        ' max is Rows.Count - 1, so an empty result gives -1 and the inner loop does not run.
        Dim max As Integer = newdt.Rows.Count - 1

        Dim cq As Integer = 0
        For cq = 0 To 1
            For cant2 = min To max
                Dim might As String = ""
                Try
                    might = newdt.Rows(cant2).Item("estado_maquina").ToString
                Catch ex As Exception
                End Try
                Try
                    If cq = 0 Then
                        If might.Contains("FUERA") Then
                            Dim linea As String = newdt.Rows(cant2).Item("linea").ToString
                            Dim desc As String = newdt.Rows(cant2).Item("descripcion").ToString
                            Dim cantsol As String = newdt.Rows(cant2).Item("cant").ToString
                            Dim idsol As String = newdt.Rows(cant2).Item("idSolicitudes_Ref").ToString
                            Dim c1 As String = newdt.Rows(cant2).Item("c1").ToString
                            Dim c2 As String = newdt.Rows(cant2).Item("c2").ToString
                            Dim cu As String = newdt.Rows(cant2).Item("cual").ToString

                            ' cu is text turned implicitly into the Integer cual, and Val(cantsol)
                            ' becomes cuantos; the stored cant is normally 1 because solicita2
                            ' inserts single units.
                            Dim idsc As String = valida2(c1, c2, cu, Val(cantsol))
                            If Val(idsc) > 0 Then
                                pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=" & idsc & ",estado=1 where idSolicitudes_Ref=" & idsol, Nothing)
                            End If
                        End If
                    Else
                        If Not might.Contains("FUERA") Then
                            Dim linea As String = newdt.Rows(cant2).Item("linea").ToString
                            Dim desc As String = newdt.Rows(cant2).Item("descripcion").ToString
                            Dim cantsol As String = newdt.Rows(cant2).Item("cant").ToString
                            Dim idsol As String = newdt.Rows(cant2).Item("idSolicitudes_Ref").ToString
                            Dim c1 As String = newdt.Rows(cant2).Item("c1").ToString
                            Dim c2 As String = newdt.Rows(cant2).Item("c2").ToString
                            Dim cu As String = newdt.Rows(cant2).Item("cual").ToString
                            Dim idsc As String = valida2(c1, c2, cu, Val(cantsol))
                            If Val(idsc) > 0 Then
                                pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=" & idsc & ",estado=1 where idSolicitudes_Ref=" & idsol, Nothing)
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next
        Next

    End Sub


    ''' <summary>
    ''' Same two-pass retry as validaUno2 for one reason; solicita2 calls this routine when
    ''' valmotivo blocks a reason.
    ''' </summary>
    Sub validaUno(orden As String)
        Dim consulta As String = "  select  idSolicitudes_Ref,estado_maquina,linea,descripcion,cant,cant_original,Fecha_Registro,nombre_origen as Destino,motivo,comentarios,Folio_Laboratorio,tblSolicitudes_Ref.clave1 as c1,tblSolicitudes_Ref.clave2 as c2,tblSolicitudes_Ref.cual as cual" &
        " from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino  where estado =0 and idRef_recomendada<=0 and motivo='" & sqlTexto(orden) & "' order by motivo asc"
        Dim command As New SqlCommand
        Dim connection As SqlConnection = pfAbrirConexionEx()
        connection.Open()
        command.Connection = connection
        command.CommandType = CommandType.Text

        Dim newdt As DataTable
        newdt = pfExecQuerySelect(consulta, connection).Tables(0)
        Dim cant2 As Integer = 0
        Dim min As Integer = 0
        Dim max As Integer = newdt.Rows.Count - 1

        Dim cq As Integer = 0
        For cq = 0 To 1
            For cant2 = min To max
                Dim might As String = ""
                Try
                    might = newdt.Rows(cant2).Item("estado_maquina").ToString
                Catch ex As Exception
                End Try
                Try
                    If cq = 0 Then
                        If might.Contains("FUERA") Then
                            Dim linea As String = newdt.Rows(cant2).Item("linea").ToString
                            Dim desc As String = newdt.Rows(cant2).Item("descripcion").ToString
                            Dim cantsol As String = newdt.Rows(cant2).Item("cant").ToString
                            Dim idsol As String = newdt.Rows(cant2).Item("idSolicitudes_Ref").ToString
                            Dim c1 As String = newdt.Rows(cant2).Item("c1").ToString
                            Dim c2 As String = newdt.Rows(cant2).Item("c2").ToString
                            Dim cu As String = newdt.Rows(cant2).Item("cual").ToString

                            ' valida2 marks the part before the request update runs. If that
                            ' update fails, the part stays marked while the request stays in
                            ' estado 0.
                            Dim idsc As String = valida2(c1, c2, cu, Val(cantsol))
                            If Val(idsc) > 0 Then
                                pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=" & idsc & ",estado=1 where idSolicitudes_Ref=" & idsol, Nothing)
                            End If
                        End If
                    Else
                        If Not might.Contains("FUERA") Then
                            Dim linea As String = newdt.Rows(cant2).Item("linea").ToString
                            Dim desc As String = newdt.Rows(cant2).Item("descripcion").ToString
                            Dim cantsol As String = newdt.Rows(cant2).Item("cant").ToString
                            Dim idsol As String = newdt.Rows(cant2).Item("idSolicitudes_Ref").ToString
                            Dim c1 As String = newdt.Rows(cant2).Item("c1").ToString
                            Dim c2 As String = newdt.Rows(cant2).Item("c2").ToString
                            Dim cu As String = newdt.Rows(cant2).Item("cual").ToString
                            Dim idsc As String = valida2(c1, c2, cu, Val(cantsol))
                            If Val(idsc) > 0 Then
                                pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=" & idsc & ",estado=1 where idSolicitudes_Ref=" & idsol, Nothing)
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next
        Next

    End Sub
    ''' <summary>
    ''' Runs the same two-pass retry over every pending row registered today, from
    ''' FechaSQLinicio(Now) to FechaSQLfin(Now), whatever its reason. Rows are sorted by reason, so
    ''' within each pass requests that share a reason are tried one after another.
    ''' </summary>
    Sub validahoy()
        Dim consulta As String = "  select  idSolicitudes_Ref,estado_maquina,linea,descripcion,cant,cant_original,Fecha_Registro,nombre_origen as Destino,motivo,comentarios,Folio_Laboratorio,tblSolicitudes_Ref.clave1 as c1,tblSolicitudes_Ref.clave2 as c2,tblSolicitudes_Ref.cual as cual" &
        " from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino  where estado =0 and idRef_recomendada<=0 " & " and fecha_registro>=" & FechaSQLinicio(Now) & " and fecha_registro<=" & FechaSQLfin(Now) & " order by motivo asc"


        Dim command As New SqlCommand
        Dim connection As SqlConnection = pfAbrirConexionEx()
        connection.Open()
        command.Connection = connection
        command.CommandType = CommandType.Text

        Dim newdt As DataTable
        newdt = pfExecQuerySelect(consulta, connection).Tables(0)
        Dim cant2 As Integer = 0
        Dim min As Integer = 0
        Dim max As Integer = newdt.Rows.Count - 1

        Dim cq As Integer = 0
        For cq = 0 To 1
            For cant2 = min To max
                Dim might As String = ""
                Try
                    might = newdt.Rows(cant2).Item("estado_maquina").ToString
                Catch ex As Exception
                End Try
                Try
                    If cq = 0 Then
                        If might.Contains("FUERA") Then
                            Dim linea As String = newdt.Rows(cant2).Item("linea").ToString
                            Dim desc As String = newdt.Rows(cant2).Item("descripcion").ToString
                            Dim cantsol As String = newdt.Rows(cant2).Item("cant").ToString
                            Dim idsol As String = newdt.Rows(cant2).Item("idSolicitudes_Ref").ToString
                            Dim c1 As String = newdt.Rows(cant2).Item("c1").ToString
                            Dim c2 As String = newdt.Rows(cant2).Item("c2").ToString
                            Dim cu As String = newdt.Rows(cant2).Item("cual").ToString

                            Dim idsc As String = valida2(c1, c2, cu, Val(cantsol))
                            If Val(idsc) > 0 Then
                                pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=" & idsc & ",estado=1 where idSolicitudes_Ref=" & idsol, Nothing)
                            End If
                        End If
                    Else
                        If Not might.Contains("FUERA") Then
                            Dim linea As String = newdt.Rows(cant2).Item("linea").ToString
                            Dim desc As String = newdt.Rows(cant2).Item("descripcion").ToString
                            Dim cantsol As String = newdt.Rows(cant2).Item("cant").ToString
                            Dim idsol As String = newdt.Rows(cant2).Item("idSolicitudes_Ref").ToString
                            Dim c1 As String = newdt.Rows(cant2).Item("c1").ToString
                            Dim c2 As String = newdt.Rows(cant2).Item("c2").ToString
                            Dim cu As String = newdt.Rows(cant2).Item("cual").ToString
                            Dim idsc As String = valida2(c1, c2, cu, Val(cantsol))
                            If Val(idsc) > 0 Then
                                pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=" & idsc & ",estado=1 where idSolicitudes_Ref=" & idsol, Nothing)
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try


            Next
        Next
    End Sub
    ''' <summary>
    ''' Repeats the retry over the same set as validahoy: pending rows whose registration date falls
    ''' within today's range.
    ''' </summary>
    Sub validaAnteriores()
        Dim consulta As String = "  select  idSolicitudes_Ref,estado_maquina,linea,descripcion,cant,cant_original,Fecha_Registro,nombre_origen as Destino,motivo,comentarios,Folio_Laboratorio,tblSolicitudes_Ref.clave1 as c1,tblSolicitudes_Ref.clave2 as c2,tblSolicitudes_Ref.cual as cual" &
        " from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino  where estado =0 and idRef_recomendada<=0 and fecha_registro>=" & FechaSQLinicio(Now) & " and fecha_registro<=" & FechaSQLfin(Now) & " order by motivo asc "


        Dim command As New SqlCommand
        Dim connection As SqlConnection = pfAbrirConexionEx()
        connection.Open()
        command.Connection = connection
        command.CommandType = CommandType.Text

        Dim newdt As DataTable
        newdt = pfExecQuerySelect(consulta, connection).Tables(0)
        Dim cant2 As Integer = 0
        Dim min As Integer = 0
        Dim max As Integer = newdt.Rows.Count - 1

        Dim cq As Integer = 0
        For cq = 0 To 1
            For cant2 = min To max
                Dim might As String = ""
                Try
                    might = newdt.Rows(cant2).Item("estado_maquina").ToString
                Catch ex As Exception
                End Try
                Try
                    If cq = 0 Then
                        If might.Contains("FUERA") Then
                            Dim linea As String = newdt.Rows(cant2).Item("linea").ToString
                            Dim desc As String = newdt.Rows(cant2).Item("descripcion").ToString
                            Dim cantsol As String = newdt.Rows(cant2).Item("cant").ToString
                            Dim idsol As String = newdt.Rows(cant2).Item("idSolicitudes_Ref").ToString
                            Dim c1 As String = newdt.Rows(cant2).Item("c1").ToString
                            Dim c2 As String = newdt.Rows(cant2).Item("c2").ToString
                            Dim cu As String = newdt.Rows(cant2).Item("cual").ToString

                            Dim idsc As String = valida2(c1, c2, cu, Val(cantsol))
                            If Val(idsc) > 0 Then
                                pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=" & idsc & ",estado=1 where idSolicitudes_Ref=" & idsol, Nothing)
                            End If
                        End If
                    Else
                        If Not might.Contains("FUERA") Then
                            Dim linea As String = newdt.Rows(cant2).Item("linea").ToString
                            Dim desc As String = newdt.Rows(cant2).Item("descripcion").ToString
                            Dim cantsol As String = newdt.Rows(cant2).Item("cant").ToString
                            Dim idsol As String = newdt.Rows(cant2).Item("idSolicitudes_Ref").ToString
                            Dim c1 As String = newdt.Rows(cant2).Item("c1").ToString
                            Dim c2 As String = newdt.Rows(cant2).Item("c2").ToString
                            Dim cu As String = newdt.Rows(cant2).Item("cual").ToString
                            Dim idsc As String = valida2(c1, c2, cu, Val(cantsol))
                            If Val(idsc) > 0 Then
                                pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=" & idsc & ",estado=1 where idSolicitudes_Ref=" & idsol, Nothing)
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try


            Next
        Next
    End Sub

    ''' <summary>
    ''' When a description is chosen, llevaserie is read for the line and description pair, and the
    ''' quantity box is set to 1 whichever way the flag reads.
    ''' </summary>
    Private Sub txtDescripcion_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles txtDescripcion.SelectedValueChanged
        Me.Cursor = Cursors.WaitCursor
        Dim llseri As String = getdato("Select llevaserie from tblrelacion where linea= '" & sqlTexto(txtlinea.Text) & "' and descripcion='" & sqlTexto(txtDescripcion.Text) & "'", "llevaserie")

        If llseri.Contains("0") Or llseri.Contains("alse") Then
            txtcant.Text = "1"
        Else
            txtcant.Text = "1"
        End If
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Loads the line combo with the lines related to the chosen clavecom through clave1, and the
    ''' subcomponent combo with value clavesub and display subcomponente. Only the second load has
    ''' its own error message.
    ''' </summary>
    Private Sub txtclave_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtclave.SelectedValueChanged
        Dim consulta As String
        consulta = "SELECT distinct(linea) as dato,componente from tblrelacion inner join tblbmc on clave=clave1 where clavecom = '" & sqlTexto(txtclave.SelectedValue.ToString.Trim) & "' order by linea asc"
        lfCargarCatalogoIDConsulta(txtlinea, "dato", "dato", consulta)
        Try
            consulta = "SELECT distinct(subcomponente) as dato, clavesub as componente from tblbmc where clavecom='" & sqlTexto(txtclave.SelectedValue.ToString()) & "' order by clavesub asc"
            lfCargarCatalogoIDConsulta(txtsubclave, "componente", "dato", consulta)
        Catch ex As Exception
            MessageBox.Show("Error " & ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' The label shows SelectedValue, which is clavesub rather than the displayed subcomponent
    ''' name; errors while the combo has no selection are ignored.
    ''' </summary>
    Private Sub txtsubclave_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtsubclave.SelectedValueChanged
        Try
            lblcomponente.Text = "Componente:" & Me.txtsubclave.SelectedValue.ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Values are cleared first, so a failed read leaves an empty string and not the previous row's
    ''' value. Each read has its own Try, so one missing column does not block the others; the two
    ''' id columns are the ones consult hides.
    ''' </summary>
    Private Sub DataGridView2_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.RowEnter
        idRef_recomendada = ""
        idselec = ""
        estado = ""
        Try
            idselec = DataGridView2.Rows(e.RowIndex).Cells("idsolicitudes_ref").Value

        Catch ex As Exception

        End Try
        Try
            estado = DataGridView2.Rows(e.RowIndex).Cells("Estado").Value
        Catch ex As Exception

        End Try
        Try
            idRef_recomendada = DataGridView2.Rows(e.RowIndex).Cells("idRef_recomendada").Value

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Cancels the request selected in DataGridView2 by opening frmcancelsolicitud with its id and
    ''' recommended part. An attended request needs a Yes to continue, and a cancelled one is
    ''' refused. cargaasig runs right after Show, while the cancellation form is still open.
    ''' </summary>
    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        If idselec.Length <= 0 Then
            MessageBox.Show("Seleccione nuevamente el dato de la lista")
            Exit Sub
        End If
        If estado.Contains("ATENDI") Then
            ' Only No stops here; Yes goes on to the cancellation form.
            Dim resp As Integer = MessageBox.Show("La salida está marcada como atendida, desea aun así cancelar el envío?", "TortebexTrack Salidas a mantenimiento", MessageBoxButtons.YesNo)
            If resp = DialogResult.Cancel Then
                MessageBox.Show("Cancel pressed")
            ElseIf resp = DialogResult.No Then
                MessageBox.Show("Proceso cancelado")
                Exit Sub
            End If
        End If
        If estado.Contains("CANCE") Then
            MessageBox.Show("La solicitud se encuentra cancelada")
            Exit Sub
        End If

        ' frmcancelsolicitud is used through its default instance, so the same form object
        ' receives idsol and idrecom each time and is shown as an MDI child of frmPrincipalEx.
        With frmcancelsolicitud
            .idsol = idselec
            .idrecom = idRef_recomendada
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        frmpreasignar.cargaasig()

    End Sub

    Private Sub txtbfolio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbfolio.KeyPress
        ' Pressing Enter in the folio box runs the same search as the search button.
        If e.KeyChar = vbCr Then
            busca()
        End If
    End Sub
    ''' <summary>
    ''' Writes the grid as SpreadsheetML XML to Flnm, overwriting the file. Three styles are
    ''' declared: hdr (bold, centred, bordered) for headers, ksg for rows and isi (fully bordered)
    ''' for data cells. Only five columns get a fixed width of 100; any further columns use the
    ''' default width. Every value is written with type String.
    ''' </summary>
    Public Sub ExportToExcel(DGV As DataGridView)
        Dim sw As New System.IO.StreamWriter(Flnm, False)

        With sw
            .WriteLine("<?xml version=""1.0""?>")
            .WriteLine("<?mso-application progid=""Excel.Sheet""?>")
            .WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
            .WriteLine("    <Styles>")

            .WriteLine("        <Style ss:ID=""hdr"">")
            .WriteLine("            <Alignment ss:Horizontal=""Center""/>")
            .WriteLine("            <Borders>")
            .WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous""" &
                                       " ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous""" &
                                       " ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous""" &
                                       " ss:Weight=""1""/>")
            .WriteLine("            </Borders>")
            .WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
            .WriteLine("        </Style>")

            .WriteLine("        <Style ss:ID=""ksg"">")
            .WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
            .WriteLine("            <Borders/>")
            .WriteLine("            <Font ss:FontName=""Calibri""/>")
            .WriteLine("        </Style>")

            .WriteLine("        <Style ss:ID=""isi"">")
            .WriteLine("            <Borders>")
            .WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous""" &
                                       " ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous""" &
                                       " ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous""" &
                                       " ss:Weight=""1""/>")
            .WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous""" &
                                       " ss:Weight=""1""/>")
            .WriteLine("            </Borders>")
            .WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
            .WriteLine("        </Style>")

            .WriteLine("    </Styles>")
            .WriteLine("    <Worksheet ss:Name=""Reporte"">")
            .WriteLine("        <Table>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Column ss:Width=""100""/>")
            .WriteLine("            <Row ss:StyleID=""ksg"">")

            Dim c As Integer
            For c = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                .WriteLine("            <Cell ss:StyleID=""hdr"">")
                ' Header text is written as it is, while the cell values below go through
                ' SecurityElement.Escape, which replaces <, >, &, double quotes and apostrophes
                ' with XML entities.
                .WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(c).HeaderText)
                .WriteLine("            </Cell>")
            Next
            .WriteLine("            </Row>")
            Dim r As Integer
            ' The last grid row is not written: with RowCount 4, rows 0 to 2 are exported.
            For r = 0 To DGV.RowCount - 2
                Application.DoEvents()
                .WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
                For c = 0 To DGV.Columns.Count - 1
                    Application.DoEvents()
                    .WriteLine("        <Cell ss:StyleID=""isi"">")
                    ' Value.ToString throws on a Nothing cell value; DBNull values become an empty
                    ' string.
                    .WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV(c, r).Value.ToString.Trim))
                    .WriteLine("        </Cell>")
                Next
                .WriteLine("        </Row>")
            Next
            .WriteLine("        </Table>")
            .WriteLine("    </Worksheet>")
            .WriteLine("</Workbook>")
        End With
        ' Closing flushes the buffered text to disk; Button1_Click opens the file only after this
        ' method returns.
        sw.Close()
        sw = Nothing
    End Sub

    ''' <summary>
    ''' Exports DataGridView2 to a fixed file path and opens it with its associated program. An
    ''' existing file is deleted first; if the delete fails, which the message puts down to the
    ''' document being open, the user is asked to close it and nothing is written.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try

            If System.IO.File.Exists(Flnm) = True Then
                System.IO.File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try
        ' Exports only when there is at least one row that is not the new-entry row.
        If DataGridView2.RowCount > 0 AndAlso Not (DataGridView2.RowCount = 1 AndAlso DataGridView2.Rows(0).IsNewRow) Then
            ExportToExcel(DataGridView2)
        End If
        Try
            ' Process.Start opens the path through the shell; errors are ignored, including a
            ' missing file when nothing was exported.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub
End Class
