' Lets a user serve today's pending spare-part requests. inicio loads the requests into
' DataGridView1. Entering a request row stores its id, line, description and quantity in form
' fields, and tsbNuevo runs valida to list matching stock parts in DataGridView2. The index actual
' picks which candidate the labels show; the two picture-box arrows move it, and entering a
' candidate row resets it. Button1 marks the chosen parts as assigned, updates the request and
' opens a mail form with an HTML table of the parts, but only after a request row is selected and
' a candidate is displayed.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class frmAtenderSolicitud
    ''' <summary>
    ''' Id of the request selected in DataGridView1; it is concatenated into both update statements
    ''' in Button1_Click.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Quantity requested, from the cant column. It bounds the next arrow and decides in
    ''' Button1_Click whether stock covers the whole request.
    ''' </summary>
    Dim cantidad As Integer = 0
    ''' <summary>
    ''' Zero-based index into DataGridView2 of the candidate shown in the labels.
    ''' </summary>
    Dim actual As Integer = 0
    ''' <summary>
    ''' Line and description of the selected request, the two values valida matches parts against.
    ''' </summary>
    Dim lin As String = ""
    Dim des As String = ""

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
    ''' <summary>
    ''' Runs the given SELECT with the connection string from AccesoBD and binds the first result
    ''' table to DataGridView1. A failed fill shows the message and leaves the grid's previous data
    ''' in place.
    ''' </summary>
    Public Sub Consultar(consulta As String)
        Dim a As New AccesoBD()
        Dim cad As String = ""
        Dim sql As String = ""

        sql = consulta
        cad = a.Cadena

        Dim adaptador As New SqlDataAdapter(sql, cad)
        Dim datos As New DataSet()
        Try
            adaptador.Fill(datos, "tabla1")
            adaptador.Dispose()

            DataGridView1.DataSource = datos.Tables(0)


        Catch ex As Exception
            adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' The count subtracts one, so the grid's last row is not reported. Errors here, such
            ' as the id column missing after a failed fill, are ignored.
            lbltot.Text = "Total: " & Val(DataGridView1.Rows.Count - 1).ToString
            DataGridView1.Columns.Item("idSolicitudes_Ref").Visible = False
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Same as Consultar, but for the candidate parts in DataGridView2. It hides idRefacciones,
    ''' which cargalabels and Button1_Click still read from the cells.
    ''' </summary>
    Public Sub Consultar2(consulta As String)
        Dim a As New AccesoBD()
        Dim cad As String = ""
        Dim sql As String = ""

        sql = consulta
        cad = a.Cadena

        Dim adaptador As New SqlDataAdapter(sql, cad)
        Dim datos As New DataSet()
        Try
            adaptador.Fill(datos, "tabla1")
            adaptador.Dispose()

            DataGridView2.DataSource = datos.Tables(0)


        Catch ex As Exception
            adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            DataGridView2.Columns.Item("idRefacciones").Visible = False
        Catch ex As Exception

        End Try


    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Close()
    End Sub
    ''' <summary>
    ''' Lists requests with estado 0 and no recommended part (idRef_recomendada &lt;= 0), registered
    ''' between the bounds FechaSQLinicio and FechaSQLfin give for Now. Button1_Click writes idref
    ''' into idRef_recomendada for every request it handles, so a handled request with a positive
    ''' idref drops out of this list on the next call.
    ''' </summary>
    Public Sub inicio()
        Try
            Dim condi As String = "  select  idSolicitudes_Ref,tblSolicitudes_Ref.estado_maquina,tblSolicitudes_Ref.linea,cant,cant_original,tblSolicitudes_Ref.descripcion,Fecha_Registro,nombre_origen as Destino,tblSolicitudes_Ref.motivo,tblSolicitudes_Ref.comentarios,Folio_Laboratorio from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino "
            condi = condi + " left join tblRefacciones r1 on r1.idRefacciones = tblSolicitudes_Ref.idRef_recomendada "
            condi = condi + " left join tblRefacciones r2 on r2.idRefacciones = tblSolicitudes_Ref.idRef_asignada "
            condi = condi + " left join tblrelacion rr1 on r1.idrel = rr1.idrelacion "
            condi = condi + " left join tblrelacion rr2 on r2.idrel = rr2.idrelacion "
            condi = condi + " where tblSolicitudes_Ref.estado =0 and tblSolicitudes_Ref.idRef_recomendada<=0 "
            condi = condi & " and fecha_registro>=" & FechaSQLinicio(Now) & " and fecha_registro<=" & FechaSQLfin(Now)
            Consultar(condi)



        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmAtenderSolicitud_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        inicio()
    End Sub

    Private Sub PictureBox2_MouseHover(sender As Object, e As EventArgs) Handles PictureBox2.MouseHover
        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox2.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox1_MouseHover(sender As Object, e As EventArgs) Handles PictureBox1.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Function TextoSQL(valor As String) As String ' Duplica las comillas simples para usar el texto dentro de una consulta
        Return Replace(valor, "'", "''")
    End Function
    ''' <summary>
    ''' Chooses candidates in two tiers. Parts whose condition name contains REPARA come first,
    ''' oldest entry first; only if there are none does it fall back to any part whose condition is
    ''' neither BAJA nor DAÑ. Both tiers need estado_ref = 0 and an exact match on line and
    ''' description. A count query decides the tier, and its result is read with Val, so blank or
    ''' non-numeric text counts as zero.
    ''' </summary>
    Private Sub valida(linea As String, desc As String)
        Dim condi As String
        Dim condi2 As String = ""
        Dim cuerpo As String = ""
        condi = "select count(NO_inventario) as dato from tblRefacciones"
        condi = condi & " inner join tblrelacion on idrelacion = idrel"
        condi = condi & " inner join tblPosiciones on idposiciones = idalmacen"
        condi = condi & " inner join tblPasillos on idpasillos = idpasillo"
        condi = condi & " inner join tblCondiciones on idcondiciones = idcondicion"
        condi = condi & " where (nombre_condicion like '%REPARA%') and estado_ref = 0 and linea= '" + TextoSQL(linea) + "' and descripcion = '" + TextoSQL(desc) + "'"


        condi = getdato(condi, "dato")
        ' For example, a REPARA count of 2 selects the ordered REPARA list, while a count of 0
        ' moves on to the fallback count.
        If Val(condi) > 0 Then
            condi2 = "  select idRefacciones,NO_inventario,linea,descripcion,marca,modelo,serie,nombre_condicion,nombre_pasillo,nombre as posicion from tblRefacciones"
            condi2 = condi2 & " inner join tblrelacion on idrelacion = idrel"
            condi2 = condi2 & "  inner join tblPosiciones on idposiciones = idalmacen"
            condi2 = condi2 & "  inner join tblPasillos on idpasillos = idpasillo"
            condi2 = condi2 & "  inner join tblCondiciones on idcondiciones = idcondicion "
            condi2 = condi2 + "  where (nombre_condicion like '%REPARA%') and estado_ref = 0  and linea= '" + TextoSQL(linea) + "' and descripcion = '" + TextoSQL(desc) + "' order by fecha_entrada asc"
            cuerpo = condi2
        Else
            condi2 = "  select idRefacciones,NO_inventario,linea,descripcion,marca,modelo,serie,nombre_condicion,nombre_pasillo,nombre as posicion from tblRefacciones"
            condi2 = condi2 & " inner join tblrelacion on idrelacion = idrel"
            condi2 = condi2 & "  inner join tblPosiciones on idposiciones = idalmacen"
            condi2 = condi2 & "  inner join tblPasillos on idpasillos = idpasillo"
            condi2 = condi2 & "  inner join tblCondiciones on idcondiciones = idcondicion "
            condi2 = condi2 + "  where (nombre_condicion not like '%BAJA%' and nombre_condicion not like '%DAÑ%') and estado_ref = 0  and linea= '" + TextoSQL(linea) + "' and descripcion = '" + TextoSQL(desc) + "'"
            condi = "select count(NO_inventario) as dato from tblRefacciones"
            condi = condi & " inner join tblrelacion on idrelacion = idrel"
            condi = condi & " inner join tblPosiciones on idposiciones = idalmacen"
            condi = condi & " inner join tblPasillos on idpasillos = idpasillo"
            condi = condi & " inner join tblCondiciones on idcondiciones = idcondicion"
            condi = condi & " where (nombre_condicion not like '%BAJA%' and nombre_condicion not like '%DAÑ%') and estado_ref = 0  and estado_ref = 0  and linea= '" + TextoSQL(linea) + "' and descripcion = '" + TextoSQL(desc) + "'"
            condi = condi.Replace("inch.", Chr(34))
            cuerpo = condi2
            condi = getdato(condi, "dato")


            ' With a fallback count such as 4, the user is told how many were found and the
            ' unordered fallback list is loaded.
            If Val(condi) > 0 Then
                MessageBox.Show("detectados:" + condi)
            Else
                ' Clears DataGridView2 and the labels, because Consultar2 is not reached to
                ' replace the previous candidates.
                MessageBox.Show("No tenemos refacciones para atender esta solicitud " + vbCrLf + "Linea: " + linea + " " + vbCrLf + "Descripción:" + desc)
                DataGridView2.DataSource = Nothing
                limpialabels()
                Exit Sub
            End If


        End If

        Try
            ' Loads the chosen list into DataGridView2; cargalabels then reads it by the column
            ' names selected above.
            Consultar2(cuerpo)
        Catch ex As Exception

        End Try

    End Sub
    Function QuitarComillas(palabra As String) As String ' Función para quitar comillas a un texto
        Return Replace(Replace(palabra, Chr(147), ""), Chr(148), "")
    End Function
    ''' <summary>
    ''' Entering a request row only stores its values. It neither reloads the candidates nor resets
    ''' actual, so tsbNuevo must be pressed again for the new request.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        Me.Cursor = Cursors.WaitCursor
        Try

            ' A DBNull cell reads as empty text or zero, so every field comes from the selected
            ' row.
            idselec = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("idSolicitudes_Ref").Value)
            lin = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("linea").Value)
            des = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("descripcion").Value)
            ' Val turns the text into a number, so "3" gives 3 and an empty cell gives 0.
            cantidad = Val(Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("cant").Value))
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Try

            ' Uses lin and des from the last request row entered; both are empty before any row is
            ' entered.
            valida(lin, des)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Next arrow: it stops at index cantidad - 1, so the user steps through at most as many
    ''' candidates as were requested. With cantidad 3, the indexes shown are 0, 1 and 2.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        If actual = cantidad - 1 Then
            MessageBox.Show("Ha visto todos los item de esta solicitud")
            Exit Sub
        End If
        actual = actual + 1
        cargalabels()
    End Sub
    ''' <summary>
    ''' Resets every detail label to its bare caption.
    ''' </summary>
    Private Sub limpialabels()
        lblmarca.Text = "Marca: "
        lblmodelo.Text = "Modelo: "
        lblpasillo.Text = "Pasillo: "
        lblserie.Text = "Serie: "
        lbltag.Text = "Tag: "
        lblubicacion.Text = "Ubicación: "
        lbllinea.Text = "Linea: "
        lbldescrip.Text = "Descripción: "
        ' Clearing idref here means an accept with nothing displayed is refused before any
        ' update.
        idref = ""
    End Sub
    ''' <summary>
    ''' Id of the candidate currently displayed; it becomes the request's idRef_recomendada in
    ''' Button1_Click.
    ''' </summary>
    Dim idref As String = ""
    ''' <summary>
    ''' Shows the candidate at index actual and records its id in idref, which Button1_Click
    ''' requires. An index past Rows.Count - 1 shows a message and leaves the labels and idref
    ''' unchanged.
    ''' </summary>
    Private Sub cargalabels()

        If actual > Val(DataGridView2.Rows.Count - 1) Then
            MessageBox.Show("No hay mas refacciones en almacén")
            Exit Sub
        End If

        lblmarca.Text = "Marca: " & DataGridView2.Rows(actual).Cells("marca").Value
        lblmodelo.Text = "Modelo: " & DataGridView2.Rows(actual).Cells("modelo").Value
        lblpasillo.Text = "Pasillo: " & DataGridView2.Rows(actual).Cells("nombre_pasillo").Value
        lblserie.Text = "Serie: " & DataGridView2.Rows(actual).Cells("serie").Value
        lbltag.Text = "Tag: " & DataGridView2.Rows(actual).Cells("NO_inventario").Value
        lblubicacion.Text = "Ubicación: " & DataGridView2.Rows(actual).Cells("posicion").Value
        lbllinea.Text = "Linea: " & DataGridView2.Rows(actual).Cells("linea").Value
        lbldescrip.Text = "Descripción: " & DataGridView2.Rows(actual).Cells("descripcion").Value
        idref = DataGridView2.Rows(actual).Cells("idRefacciones").Value
    End Sub
    ''' <summary>
    ''' Whatever candidate row is entered, the view restarts at the first candidate rather than at
    ''' the row entered.
    ''' </summary>
    Private Sub DataGridView2_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.RowEnter
        Try

            limpialabels()
            actual = 0
            cargalabels()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Previous arrow: it decrements only when actual is at least 1 and then reloads the labels; at
    ''' 0 it reports the lower limit.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If Not actual - 1 < 0 Then
            actual = actual - 1
            cargalabels()
            If actual <= 0 Then
                actual = 0
                Exit Sub
            End If

        Else
            MessageBox.Show("Ha llegado al límite inferior")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Builds one HTML table row from candidate row cual, with cells in the same order as the
    ''' header in Button1_Click. Only marca, modelo and serie go through Convert.ToString, which
    ''' turns a DBNull into empty text.
    ''' </summary>
    Private Function cargarow(cual As Integer) As String
        Dim marca As String
        Dim modelo As String
        Dim pasillo As String
        Dim serie As String
        Dim inventario As String
        Dim ubicacion As String
        Dim linea As String
        Dim descrip As String
        Dim Texto As String


        marca = Convert.ToString(DataGridView2.Rows(cual).Cells("marca").Value)
        modelo = Convert.ToString(DataGridView2.Rows(cual).Cells("modelo").Value)
        pasillo = DataGridView2.Rows(cual).Cells("nombre_pasillo").Value
        serie = Convert.ToString(DataGridView2.Rows(cual).Cells("serie").Value)
        inventario = DataGridView2.Rows(cual).Cells("NO_inventario").Value
        ubicacion = DataGridView2.Rows(cual).Cells("posicion").Value
        linea = DataGridView2.Rows(cual).Cells("linea").Value
        descrip = DataGridView2.Rows(cual).Cells("descripcion").Value

        Texto = ""
        Texto = Texto & " <tr>"
        Texto = Texto & " <td>" & inventario & "</td>"
        Texto = Texto & " <td>" & linea & "</td> "
        Texto = Texto & " <td>" & descrip & "</td>"
        Texto = Texto & " <td>" & marca & "</td>"
        Texto = Texto & " <td>" & modelo & "</td>"
        Texto = Texto & " <td>" & serie & "</td>"
        Texto = Texto & " <td>" & pasillo & "</td>"
        Texto = Texto & " <td>" & ubicacion & "</td>"
        Texto = Texto & " </tr>"
        Return Texto
    End Function

    ''' <summary>
    ''' Assigns stock to the selected request and opens the mail form. With enough candidates it
    ''' takes the first cantidad rows and closes the request; otherwise it asks the user, takes
    ''' every candidate row and writes back the quantity still missing. Each part taken gets
    ''' estado_ref 5 and idasignado set to the request id, and the request's idRef_recomendada
    ''' becomes idref, the part shown in the labels.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cuerpo As String = "Detalles de refacciones para envio:<br>"
        Dim asunto As String = "Refacciones listas para envio"
        Dim para As String = ""
        Dim saludo As String = "Refacciones listas"
        If idref = "" Then
            MessageBox.Show("No hay refacción seleccionada")
            Exit Sub
        End If
        cuerpo = cuerpo & "<table style = " & Chr(34) & "width:100%" & Chr(34) & " >"
        cuerpo = cuerpo + " <tr>"
        cuerpo = cuerpo + " <th>Inventario</th>"
        cuerpo = cuerpo + " <th>Linea</th>"
        cuerpo = cuerpo + "<th>Descripcion</th>"
        cuerpo = cuerpo + " <th>Marca</th>"
        cuerpo = cuerpo + " <th>Modelo</th>"
        cuerpo = cuerpo + " <th>Serie</th>"
        cuerpo = cuerpo + " <th>Pasillo</th>"
        cuerpo = cuerpo + " <th>Ubicacion</th>"
        cuerpo = cuerpo + " </tr>"
        ' Example: cantidad 3 with 5 grid rows gives 3 > 4, which is false, so rows 0 to 2 are
        ' taken. Cantidad 3 with 3 grid rows gives 3 > 2, which is true, so the partial branch
        ' runs.
        If Not cantidad > Val(DataGridView2.Rows.Count - 1) Then
            Dim cont As Integer = 0
            Dim q As String = ""
            Dim a As String = ""
            ' Builds an OR filter, such as idRefacciones=11 or idRefacciones=12 or
            ' idRefacciones=13, from the ids of the rows taken.
            For cont = 0 To cantidad - 1
                cuerpo = cuerpo + cargarow(cont)
                a = DataGridView2.Rows(cont).Cells("idRefacciones").Value
                If cont = 0 Then
                    q = "idRefacciones=" & a
                Else
                    q = q + " or idRefacciones=" & a
                End If

            Next

            Dim upda As String = ""
            upda = pfExecQuery("update tblrefacciones set estado_ref=5,idasignado=" & idselec & " where " & q, Nothing)
            ' Setting estado to 1 marks the request as served.
            upda = pfExecQuery("update tblSolicitudes_Ref set estado=1,idRef_recomendada=" & idref & ",Fecha_Asignacion=" & pfFechaSQL(Now()) & " where idSolicitudes_Ref=" & idselec, Nothing)
        Else
            Dim t As Integer
            t = MessageBox.Show("El almacén no tiene los equipos completos para efectuar la operación, desea continuar? " & vbCrLf & "(La solicitud se completará parcialmente)", "TortebexTrack Salidas a mantenimiento", MessageBoxButtons.YesNo)
            If t = DialogResult.Cancel Then
                MessageBox.Show("Cancel pressed")
            ElseIf (t = DialogResult.No) Then
                MessageBox.Show("Solicitud cancelada")
                Exit Sub
            End If
            Dim cont As Integer = 0
            Dim q As String = ""
            Dim a As String = ""
            Dim cant As Integer = cantidad
            ' Takes rows 0 to Rows.Count - 2, again leaving out the last grid row; each row taken
            ' decrements cant.
            For cont = 0 To Val(DataGridView2.Rows.Count - 2)
                cuerpo = cuerpo + cargarow(cont)
                cant = cant - 1
                a = DataGridView2.Rows(cont).Cells("idRefacciones").Value
                If cont = 0 Then
                    q = "idRefacciones=" & a
                Else
                    q = q + " or idRefacciones=" & a
                End If

            Next

            Dim upda As String = ""
            upda = pfExecQuery("update tblrefacciones set estado_ref=5,idasignado=" & idselec & " where " & q, Nothing)
            ' Continuing the example, cantidad 3 with rows 0 and 1 taken leaves cant at 1. That
            ' value is stored as the request's remaining quantity, and estado is left unchanged.
            upda = pfExecQuery("update tblSolicitudes_Ref set cant=" & cant & ",idRef_recomendada=" & idref & ",Fecha_Asignacion=" & pfFechaSQL(Now()) & " where idSolicitudes_Ref=" & idselec, Nothing)
        End If
        cuerpo = cuerpo & "</table>"
        ' para is empty, so the recipient is left to the mail form. The form opens as a child of
        ' frmPrincipalEx at this form's position.
        With frmmail_refacciones
            .asunto = asunto
            .para = para
            .saludo = saludo
            .mensaje = cuerpo
            .MdiParent = frmPrincipalEx
            .Location = Me.Location
            .StartPosition = FormStartPosition.Manual

            .Show()
        End With
        MessageBox.Show("Proceso finalizado")
        ' Reloads the request list and clears the labels and idref, so another click is refused
        ' until a candidate is shown again.
        inicio()
        limpialabels()
    End Sub

    ''' <summary>
    ''' Calls frmSolicitar.validahoy before reloading the request list, with a wait cursor shown
    ''' meanwhile.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Cursor = Cursors.WaitCursor
        frmSolicitar.validahoy()
        inicio()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reloads the request list only, leaving the candidate grid and the labels as they were.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        inicio()

    End Sub
End Class
