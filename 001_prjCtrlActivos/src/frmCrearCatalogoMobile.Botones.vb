' Moves asset inventory files between a handheld or tablet, this PC and the server, and produces
' catalog text files for the device. Inventory comes in one of two ways. getinventario2 copies
' BIENES.txt from the folder in TxtRutaDatos, and getinventario pulls it over an Android debug
' connection. Either way, Handheld_A_PC_INV then handles the local copy. The main sync in
' Button4_Click runs in a fixed order: connection check, business-unit check, backup, and then
' either new-catalog insertion or import of the BIENES files, followed by incidents. RutaHH is
' re-read from the "ControldeActivos/General" settings before each operation. The two checkbox
' pairs keep each other exclusive.
Imports System.IO
Imports RegawMOD.Android

Partial Public Class frmCrearCatalogoMobile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These two boxes form a complementary pair. CheckBox3 selects genTXT2 in Button10, and
    ''' CheckBox4 selects the folder copy in Button11.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Incremented by the GroupBox6 Enter handler and the DataGridView3 content-click handler.
    ''' </summary>
    Private conta As Integer



    ''' <summary>
    ''' Copies BIENES.txt from the folder typed in TxtRutaDatos into the startup folder, then shows
    ''' the result of Handheld_A_PC_INV in TextBox1.
    ''' </summary>
    Private Sub getinventario2()

        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")
        Me.Cursor = Cursors.WaitCursor


        Dim archivoPC As String = Application.StartupPath & "\BIENES.txt"

        Try

            ' The overwrite flag lets repeated runs replace the previous local copy. A missing
            ' folder or file lands in the catch, which shows two message boxes.
            File.Copy(TxtRutaDatos.Text & "\BIENES.txt", archivoPC, True)
            TextBox1.Text = Handheld_A_PC_INV()

        Catch ex As Exception
            MessageBox.Show("No se ha encontrado ruta conexion con el equipo")
            MessageBox.Show(ex.Message)
        End Try

        ' The progress bar is filled and the local path shown whether or not the copy succeeded.
        pgbProgreso.Value = pgbProgreso.Maximum
        MessageBox.Show(archivoPC)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Pulls BIENES.txt from the first connected Android device through the RegawMOD wrapper, then
    ''' passes the local copy to Handheld_A_PC_INV.
    ''' </summary>
    Private Sub getinventario()
        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")
        Me.Cursor = Cursors.WaitCursor

        Dim archivoPC As String = Application.StartupPath & "\BIENES.txt"

        Try



            Dim archivoHH As String = RutaHH & "\BIENES.txt"


            ' The pull reads this fixed device path, not RutaHH.
            Dim rutahh2 As String = "/sdcard/BIENES.txt"
            ' The device list must be refreshed before HasConnectedDevices is read. When several
            ' devices are attached, only the first serial is used.
            android.UpdateDeviceList()

            If android.HasConnectedDevices Then
                Dim serial As String = android.ConnectedDevices(0)
                device = android.GetConnectedDevice(serial)


                TextBox1.Text = device.SerialNumber & " bajando info"
                ' A false return from PullFile (5000 ms timeout) is turned into an IOException, so
                ' it reaches the same catch as other failures.
                If Not device.PullFile(rutahh2, archivoPC, 5000) Then Throw New IOException("No se pudo recibir " & rutahh2)

                TextBox1.Text = "Recibido con éxito"
                TextBox1.Text = Handheld_A_PC_INV()

            Else
                ' With no device this only sets the text. The progress bar is still filled and the
                ' path box still appears below.
                TextBox1.Text = "Error - No Devices Connected"

            End If


        Catch ex As Exception
            MessageBox.Show("No se ha encontrado ruta conexion con el equipo")
            MessageBox.Show(ex.Message)
        End Try

        pgbProgreso.Value = pgbProgreso.Maximum
        MessageBox.Show(archivoPC)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Full sync. It saves the av2 flag, checks the connection and business unit, backs up, then
    ''' either inserts new catalogs or imports the inventory files, and finally loads incidents.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        ' av2 is stored before any check, so it persists even when the sync aborts below.
        If (CheckBox1.Checked) Then
            SaveSetting("ControldeActivos", "General", "av2", "SI")
        Else
            SaveSetting("ControldeActivos", "General", "av2", "NO")
        End If

        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")
        Me.Cursor = Cursors.WaitCursor

        ' Only when CheckBox1 is unchecked is the connection tested. Any result containing "RRO"
        ' restores the cursor and stops.
        If CheckBox1.Checked = False Then
            Dim conex As String = conexion("TORTEBEX.txt")
            If conex.Contains("RRO") Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' The tablet value is split at the first comma. For "12,Norte" the id is "12".
        Dim unidadNTablet As String = Handheld_A_PC_UN("UNIDADNEGOCIO.txt")

        Dim unidadNSelec As String = ""

        Try
            Dim i As Integer = 0
            ' Without a comma IndexOf gives -1, Substring(0, -1) throws, and unidadNSelec stays
            ' empty, so the comparison below fails unless the stored id is also empty.
            i = unidadNTablet.IndexOf(",")
            unidadNSelec = unidadNTablet.Substring(0, i)

        Catch ex As Exception

        End Try

        ' With a mismatch such as tablet "12,Norte" against stored "7", the message shows "Norte".
        ' Without a comma, Substring(0) shows the whole string.
        If unidadNSelec.Trim <> GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") Then

            Try
                Dim i As Integer = 0
                i = unidadNTablet.IndexOf(",")
                unidadNTablet = unidadNTablet.Substring(i + 1)

            Catch ex As Exception
                unidadNTablet = "Error"

            End Try

            MessageBox.Show("La unidad de negocio de la tablet no coincide con la que inició sesión, Tablet: " & unidadNTablet)

            Me.Cursor = Cursors.Default
            Exit Sub

        End If

        ' The backup runs only after both checks pass and before the grids are cleared.
        respaldarinfo()


        pgbProgreso.Value = 0
        Dim resultado As String = "NADA"


        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
        DataGridView3.Rows.Clear()


        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")


        ' nuevos decides the branch. When it is true, new catalogs are inserted, and success is
        ' judged only by "OK" appearing in the returned text.
        If nuevos() Then

            Dim resultadoinser As String = ""

            resultadoinser = nuevosgridins()

            If resultadoinser.Trim.Contains("OK") Then


                MessageBox.Show(Handheld_A_PC_JALVOFEN_IDS())

                Handheld_A_PC_INCI("INCI.txt")

                ' Value is set to 1 before Maximum drops to 10, then raised to 10. This keeps
                ' Value inside the Minimum to Maximum range the ProgressBar enforces.
                pgbProgreso.Value = 1
                pgbProgreso.Maximum = 10
                pgbProgreso.Value = 10

                MsgBox("Datos cargados con exito al servidor")


            Else
                ' An insertion failure restores the cursor and returns before the incident load
                ' and the final progress reset.
                MessageBox.Show("Error en insertar nuevos catálogos: " & resultadoinser)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

        Else

            Try

                pgbProgreso.Minimum = 0
                pgbProgreso.Maximum = 100

                RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")

                ' A stored path of zero or one character skips the import and enables Timer2
                ' instead.
                If RutaHH.Length > 1 Then
                    TxtRutaDatos.Text = RutaHH


                    ' xBIENES.txt is processed before BIENES.txt. resultado keeps only the second
                    ' call's return.
                    resultado = Handheld_A_PC_JALVOFEN("xBIENES.txt")
                    pgbProgreso.Value = 0

                    resultado = Handheld_A_PC_JALVOFEN("BIENES.txt")
                    pgbProgreso.Value = 0

                    Handheld_A_PC_INCI("INCI.txt")

                    pgbProgreso.Value = 100

                    pgbProgreso.Value = 1
                    pgbProgreso.Maximum = 10
                    pgbProgreso.Value = 10

                    MessageBox.Show("Sincronización Terminada")

                Else
                    Timer2.Enabled = True
                End If


            Catch ex As Exception
                resultado = "Error"
                MessageBox.Show(ex.Message)
                Timer2.Enabled = True
            End Try

        End If


        ' resultado starts as "NADA" (4 characters). This message therefore appears only when the
        ' BIENES.txt call returned an empty or one-character string; the insertion branch never
        ' reaches it.
        If resultado.Length <= 1 Then
            pgbProgreso.Value = 1
            pgbProgreso.Maximum = 10
            pgbProgreso.Value = 10
            MsgBox("Datos cargados con exito al servidor")

        End If
        Me.Cursor = Cursors.Default
        Me.Cursor = Cursors.Arrow
        pgbProgreso.Value = 0
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    ''' <summary>
    ''' Before the combo is bound, SelectedValue can be Nothing. The exception is swallowed and the
    ''' label is left unchanged.
    ''' </summary>
    Private Sub cboFuncionario_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFuncionario.SelectedValueChanged

        Try
            lblNombre.Text = cboFuncionario.SelectedValue.ToString.Trim

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid with new catalogs through nuevosgrid without inserting them.
    ''' </summary>
    Private Sub Button3_Click_2(sender As System.Object, e As System.EventArgs)


        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")

        If nuevos() Then

            nuevosgrid()

        Else
            MessageBox.Show("No tienes nuevos catálogos")
        End If


    End Sub

    ''' <summary>
    ''' Inserts new catalogs through nuevosgridins, ignoring its returned text.
    ''' </summary>
    Private Sub Button4_Click_1(sender As System.Object, e As System.EventArgs)

        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")

        If nuevos() Then

            nuevosgridins()

        Else
            MessageBox.Show("No tienes nuevos catálogos")
        End If


    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs)



    End Sub

    ''' <summary>
    ''' Inserts new catalogs and pulls their ids without the connection check, business-unit check
    ''' or backup that Button4 performs. Only DataGridView1 is cleared.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        pgbProgreso.Value = 0

        DataGridView1.Rows.Clear()

        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")


        If nuevos() Then

            Dim resultadoinser As String = ""

            resultadoinser = nuevosgridins()

            If resultadoinser.Trim.Contains("OK") Then


                Handheld_A_PC_JALVOFEN_IDS()

            Else
                MessageBox.Show("Error en insertar nuevos catálogos")

            End If

        Else
            MessageBox.Show("No tienes nuevos catálogos")
        End If

    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Loads only the incident file, using the refreshed RutaHH.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click


        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")

        Handheld_A_PC_INCI("INCI.txt")

    End Sub


    Private Sub GroupBox6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox6.Enter

        conta += 1

    End Sub

    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
        conta += 1

    End Sub

    Private Sub Button7_Click_1(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' CheckBox1 and CheckBox2 exclude each other only on checking, so both may end up unchecked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            CheckBox2.Checked = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            CheckBox1.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Writes four text files for the device: assets of the logged-in business unit, then brands,
    ''' models and descriptions. CheckBox3 chooses genTXT2 and otherwise genTXT3.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click

        Dim ins As String

        If CheckBox3.Checked Then

            Me.Cursor = Cursors.WaitCursor
            DataGridView1.Rows.Clear()
            DataGridView2.Rows.Clear()
            DataGridView3.Rows.Clear()

            ins = ""




            ' CLng(Val(...)) turns the stored unit id into a number before it is joined into the
            ' SQL, so only digits reach the query text. An empty setting becomes 0.
            ins = ins & " 
  select bieidbien,bief_tag,'' as usuarios,NombreArea as AREA,'0' as ENCONTRADO,nombredescripcion,nombremarca,bieC_Serie,'DETALLES' as bief_detalles,nombreedificio,
nombrepiso,'1' as bief_estacion , NombreModelo from tblbien 
inner join tblModelo on bieF_Modelo = idmodelo inner join tbldescripcion on iddescripcion= bief_descripcion inner join tblmarca on idmarca= bief_marca
INNER JOIN tblPiso on tblBien.bieF_Piso = tblPiso.idPiso INNER JOIN tblEdificio on tblEdificio.idEdificio = tblPiso.idEdificio  
inner join tblcentrocostos on idCentroCostos = bieF_Centro_Costos inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblcentrocostos.idUnidadNegocio 
INNER JOIN tblArea on tblBien.bieF_Area = tblArea.idArea  where tblUnidadNegocio.idunidadnegocio = " & CLng(Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))).ToString()




            ' Each query is paired with its header line and output name: NBIENES, MARCAS, MODELOS
            ' and DESCRIPCIONES.
            genTXT2(ins, 2, "  ID,TAG,USUARIO,AREA,ENCONTRADO,DESC,MARCA,SERIE,DETALLES,EDIFICIO,PISO,ESTACION,MODELO", "NBIENES")

            ins = "select idMarca, NombreMarca from tblMarca"
            genTXT2(ins, 2, "  ID,MARCA", "MARCAS")

            ins = "select idModelo, NombreModelo from tblModelo"
            genTXT2(ins, 2, "  ID,MODELO", "MODELOS")

            ins = "select idDescripcion, NombreDescripcion from tblDescripcion"
            genTXT2(ins, 2, "  ID,DESCRIPCION", "DESCRIPCIONES")

            Me.Cursor = Cursors.Default

        Else

            Me.Cursor = Cursors.WaitCursor
            DataGridView1.Rows.Clear()
            DataGridView2.Rows.Clear()
            DataGridView3.Rows.Clear()

            ins = ""

            ins = ins & " 
  select bieidbien,bief_tag,'' as usuarios,NombreArea as AREA,'0' as ENCONTRADO,nombredescripcion,nombremarca,bieC_Serie,'DETALLES' as bief_detalles,nombreedificio,
nombrepiso,'1' as bief_estacion , NombreModelo from tblbien 
inner join tblModelo on bieF_Modelo = idmodelo inner join tbldescripcion on iddescripcion= bief_descripcion inner join tblmarca on idmarca= bief_marca
INNER JOIN tblPiso on tblBien.bieF_Piso = tblPiso.idPiso INNER JOIN tblEdificio on tblEdificio.idEdificio = tblPiso.idEdificio  
inner join tblcentrocostos on idCentroCostos = bieF_Centro_Costos inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblcentrocostos.idUnidadNegocio 
INNER JOIN tblArea on tblBien.bieF_Area = tblArea.idArea  where tblUnidadNegocio.idunidadnegocio = " & CLng(Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))).ToString()

            ' Same queries as the other branch, but the asset query passes 13 to genTXT3, matching
            ' the thirteen header names.
            genTXT3(ins, 13, "  ID,TAG,USUARIO,AREA,ENCONTRADO,DESC,MARCA,SERIE,DETALLES,EDIFICIO,PISO,ESTACION,MODELO", "NBIENES")

            ins = "select idMarca, NombreMarca from tblMarca"
            genTXT3(ins, 2, "  ID,MARCA", "MARCAS")

            ins = "select idModelo, NombreModelo from tblModelo"
            genTXT3(ins, 2, "  ID,MODELO", "MODELOS")

            ins = "select idDescripcion, NombreDescripcion from tblDescripcion"
            genTXT3(ins, 2, "  ID,DESCRIPCION", "DESCRIPCIONES")

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Unchecking either box checks the other, so exactly one stays checked. The nested change
    ''' event stops because it sets this box to the value it already has.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then
            CheckBox4.Checked = False
        Else
            CheckBox4.Checked = True
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked Then
            CheckBox3.Checked = False
        Else
            CheckBox3.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Only the folder-copy path shows "Proceso finalizado". The device pull ends with the messages
    ''' inside getinventario.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click

        If CheckBox4.Checked Then
            getinventario2()
            MessageBox.Show("Proceso finalizado")
        Else
            getinventario()
        End If

    End Sub


End Class
