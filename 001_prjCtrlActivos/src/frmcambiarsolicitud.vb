Imports System.Data.SqlClient
''' <summary>
''' Form for replacing the part recommended for a request. On load it lists candidate parts, and
''' saving rewrites the request, updates the states of the old and new parts, and logs the change.
''' The caller must set idsol and idrecom before the form loads.
''' </summary>
Public Class frmcambiarsolicitud
    ''' <summary>
    ''' Id of the tblSolicitudes_Ref row being changed. It is concatenated unquoted into SQL, so it
    ''' must be numeric text.
    ''' </summary>
    Public idsol As String = ""
    ''' <summary>
    ''' Id of the currently recommended part. If it contains "-", saving skips resetting that part's
    ''' state.
    ''' </summary>
    Public idrecom As String = ""
    ''' <summary>
    ''' Filled by RowEnter with the idrefacciones of the grid row last entered. It stays empty until
    ''' a row is entered.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Missing ids close the form because the request context is lost. A missing reason or
    ''' selection only returns, so the user can correct it.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click

        If idrecom.Length <= 0 Then
            MessageBox.Show("seleccione nuevamente la solicitud")
            Me.Close()
            Exit Sub
        End If
        If idsol.Length <= 0 Then
            MessageBox.Show("seleccione nuevamente la solicitud")
            Me.Close()
            Exit Sub
        End If


        If txtguia.Text.Length <= 0 Then
            MessageBox.Show("Debe ingresar un motivo")
            Exit Sub
        End If

        If idselec.Length <= 0 Then
            MessageBox.Show("Seleccione un dato de la lista")
            Exit Sub
        End If

        ' The user name stored in the registry is mapped to a functionary id. An empty result
        ' aborts before anything is written.
        Dim lidfunc As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        If lidfunc.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Exit Sub
        End If

        ' Success is judged only by whether pfExecQuery's result text contains "1". The part-state
        ' updates and the log insert below run only after that, and their results are not checked.
        If CStr(pfExecQuery("update tblSolicitudes_Ref set idref_recomendada=" & idselec & " where idSolicitudes_Ref=" & idsol, Nothing)).Contains("1") Then
            MessageBox.Show("Cambio realizado")
        Else
            MessageBox.Show("Error al cancelar, intente nuevamente")
            Exit Sub
        End If

        ' State 0 is the state the load query filters on, so the old part becomes a candidate
        ' again. State 11 removes the chosen part from future candidate lists.
        If Not idrecom.Contains("-") Then
            pfExecQuery("update tblRefacciones set estado_ref = 0 where idRefacciones = " & idrecom & "", Nothing)
        End If
        pfExecQuery("update tblRefacciones set estado_ref = 11 where idRefacciones = " & idselec & "", Nothing)

        ' Single quotes in the reason are doubled so the text stays inside its SQL literal. Val
        ' turns a non-numeric user id into 0.
        pfExecQuery("insert into tblcambiosol(idrefant,idrefnew,idsol,fecha_registro,motivo_cambio,iduser)VALUES(" & idrecom & "," & idselec & "," & idsol & "," & pfFechaSQL(Now()) & ",'" & txtguia.Text.Replace("'", "''") & "'," & Val(lidfunc).ToString & ")", Nothing)

        Cursor = Cursors.WaitCursor

        ' An exception from this refresh is swallowed so the cursor is still restored. The second
        ' call below has no handler.
        Try
            frmpreasignar.cargaasig()
        Catch ex As Exception

        End Try
        Cursor = Cursors.Default

        frmpreasignar.cargaasig()
        Me.Close()
    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        Try
            ' If the cell read fails, idselec keeps its previous value.
            idselec = DataGridView1.Rows(e.RowIndex).Cells("idrefacciones").Value
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmcambiarsolicitud_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This chain of lookups goes from part to relation id, to relation clave, to the tblbmc
        ' clavecom.
        Dim lidrel As String = getdato("select idrel as dato  FROM tblRefacciones where idRefacciones = " & idrecom, "dato")

        Dim lclave As String = getdato("select clave as dato from tblrelacion where idrelacion=" & lidrel, "dato")

        Dim clavecom As String = getdato("select clavecom as dato from tblbmc where clave1='" & lclave.Replace("'", "''") & "'", "dato")


        ' getdatos returns the three columns joined by "@". The third column, cual, decides which
        ' tblbmc column is read.
        Dim lsdat As String() = getdatos("Select clave1,clave2,cual from tblSolicitudes_Ref where idsolicitudes_ref=" & idsol, 3).Split("@")

        Dim dato1 As String()

        ' A cual of exactly 1 reads clave1. Any other value, including text that Val turns into 0,
        ' reads clave2.
        If Val(lsdat(2)) = 1 Then
            dato1 = lfGetColumn("Select clave1 from tblbmc where clavecom='" & lsdat(0).Replace("'", "''") & "' and clavesub='" & lsdat(1).Replace("'", "''") & "'").Split("\")
        Else
            dato1 = lfGetColumn("Select clave2 from tblbmc where clavecom='" & lsdat(0).Replace("'", "''") & "' and clavesub='" & lsdat(1).Replace("'", "''") & "'").Split("\")

        End If


        Dim lmodstring As String = ""
        Dim i As Integer = 0
        Dim lsi As Boolean = False
        ' Builds an OR group over relation claves and skips values of two characters or fewer,
        ' such as empty split pieces. For example, {"AB12","","X"} yields " (tblrelacion.clave =
        ' 'AB12'" and is closed with ")" below.
        For i = 0 To dato1.Length - 1

            If dato1(i).Length > 2 Then
                lsi = True
                If lmodstring.Length = 0 Then
                    lmodstring = " (tblrelacion.clave = '" & dato1(i).Replace("'", "''") & "'"
                Else
                    lmodstring &= " or tblrelacion.clave = '" & dato1(i).Replace("'", "''") & "'"
                End If
            End If

        Next
        If lsi Then
            lmodstring &= ")"
            Dim lsconsulta As String = "select count(NO_inventario) as dato from tblRefacciones" & _
                                " inner join tblrelacion on idrelacion = idrel" & _
                                " inner join tblCondiciones on idcondiciones = idcondicion" & _
                                " where (nombre_condicion like '%REPARA%') and estado_ref = 0 and " & lmodstring

            ' Candidates are state-0 parts whose relation clave matches the group, excluding
            ' conditions containing BAJA or DAÑ, ordered by inventory number.
            Dim clave1 As String = "  select distinct(idRefacciones),no_inventario,linea, descripcion,fecha_entrada FROM tblRefacciones inner join tblrelacion on idrelacion = idrel " & _
             "inner join tblbmc on clave1= tblrelacion.clave " & _
              " inner join tblCondiciones on idcondiciones = idcondicion" & _
                " where " & lmodstring & " and estado_ref = 0 and (nombre_condicion not like '%BAJA%' and nombre_condicion not like '%DAÑ%')" & _
                " order by no_inventario"

            Consultar2(clave1)
        Else
            ' Reached when no clave longer than two characters was found, so no filter could be
            ' built.
            MessageBox.Show("No hay refacciones de cambio")

        End If

    End Sub

    ''' <summary>
    ''' Fills DataGridView1 from the query. On failure it shows the error message and leaves the
    ''' grid unchanged.
    ''' </summary>
    Sub Consultar2(ByVal consulta As String)
        Cursor = Cursors.WaitCursor

        Dim cn As New AccesoBD
        Dim cad As String = ""
        Dim sql As String = ""
        Dim dta As SqlClient.SqlDataAdapter
        Dim dts As DataSet

        sql = consulta

        ' SqlDataAdapter opens and closes the connection itself during Fill.
        cad = cn.Cadena()

        '-----------------------------
        'Crea el objeto data Adapter
        '-----------------------------
        dta = New SqlClient.SqlDataAdapter(sql, cad)
        '------------------------
        'Crea el objeto dataset
        '------------------------
        dts = New DataSet()
        Try
            '-----------------------------------------------
            'Llena el dataset con los registros deseados
            '----------------------------------------------
            dta.Fill(dts, "tabla1")
            '-----------------------------
            'Elimina el objeto dataAdapter 
            '----------------------------
            dta.Dispose()
            '-------------------------------------------------------------------
            'Indica que el datasource del DataGridView1 será la tabla que acabamos 
            ' de llenar
            '-------------------------------------------------------------------
            DataGridView1.DataSource = dts.Tables(0)
        Catch excepcion As Exception
            '-----------------------------
            'Elimina el objeto dataAdapter 
            '-----------------------------
            dta.Dispose()
            '------------------------------
            'Despliega el mensaje de error  
            '------------------------------
            MessageBox.Show(excepcion.Message)
        End Try
        ' This sits outside the Try so the cursor is reset after both success and error.
        Cursor = Cursors.Default

    End Sub
End Class
