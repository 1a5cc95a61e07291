Public Class frmRegistro
    ''' <summary>
    ''' Supplies the hardware values that a typed code must match; Main is called on it in
    ''' btnRegistrar_Click before its getters are read.
    ''' </summary>
    Dim info As New TortebexInfoSystem.Info
    ''' <summary>
    ''' Passed as the key to EncrypString when a typed code is transformed; CodeEnc2 is not read
    ''' anywhere in this form.
    ''' </summary>
    Dim CodeEnc1 As String = "lsfumplsfumplsfumplsfumplsfumplsfumplsfumplsfumplsfumplsfumplsfumplsfumplsfumplsfumplsfump"
    Dim CodeEnc2 As String = "accsysaccsysaccsysaccsysaccsysaccsysaccsysaccsysaccsysaccsysaccsysaccsysaccsysaccsysaccsys"

    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        info.Main()
        Button1.Visible = False
        Dim idProcesadorEquipo As String = info.getIdProcesadorP(0)
        Dim idMb As String = info.getModeloP(0)
        Dim Fecha, ClaveEncr, NoActivos As String
        Dim Reg As Boolean
        Dim campo, cNetbios As String
        Dim ArrParam() As String
        Dim j As Integer
        Dim IdProcesador, Modelo As String
        ' The registration date is stored as text in day/month/year form, and the Dias setting is
        ' reset to 0 with it.
        Fecha = Format(Now, "dd/MM/yyyy")

        ClaveEncr = Trim(txtCode.Text)


        ' A code whose characters 6 to 17 equal this fixed text is accepted straight away, and its
        ' first five characters are stored as the NoActivos setting.
        If Mid(Trim(ClaveEncr), 6, 12) = "23457890WAIT" Then
            cNetbios = Mid(Trim(ClaveEncr), 1, 5)
            NoActivos = Mid(Trim(ClaveEncr), 1, 5)
            SaveSetting("ControldeActivos", "General", "NoActivos", cNetbios)
            SaveSetting("ControldeActivos", "General", "Registro", True)
            SaveSetting("ControldeActivos", "General", "FECHA", Fecha)
            SaveSetting("ControldeActivos", "General", "Dias", 0)
            ' An empty file next to the executable serves as a second registration marker;
            ' frmRegistro_Load treats the product as registered only if this file exists as well.
            Call System.IO.File.Create(Application.StartupPath & "\Win_Sys.dll")
            MsgBox("Clave Correcta", vbOKOnly, "Tortebex-Track")
            Me.Close()
            frmPrincipalEx.Close()
        Else
            ' Any other code is passed through EncrypString with CodeEnc1, and the result is
            ' expected to be fields separated by dots.
            ClaveEncr = EncrypString(ClaveEncr, CodeEnc1, 2)
            Reg = False

            ArrParam = Split(ClaveEncr, ".")

            IdProcesador = ""
            Modelo = ""
            NoActivos = ""
            ' The loop stops one element short, so the last field is never read. For
            ' "AF600X.q.CPU9.MB2.", Split gives five elements, j runs 0 to 3, and the code takes
            ' NoActivos "AF600X", IdProcesador "CPU9" and Modelo "MB2".
            For j = 0 To UBound(ArrParam) - 1
                campo = ArrParam(j)
                If j = 0 Then
                    NoActivos = campo
                End If
                If j = 2 Then
                    IdProcesador = campo
                End If
                If j = 3 Then
                    Modelo = campo
                End If
            Next

            cNetbios = NoActivos
            ' cNetbios keeps the whole first field to be saved later, while only its first five
            ' characters are checked against the tier list.
            NoActivos = Mid(Trim(NoActivos), 1, 5)
        End If

        ' Reg becomes True only for one of these eight prefixes. Any other prefix, or an empty
        ' one, leaves it False.
        Select Case NoActivos
            Case "AF350", "AF600", "AFI1K", "AFI5K", "AF10K", "AF20K", "AF40K", "ACFIN"
                Reg = True
        End Select

        ' All three conditions must hold: the processor id and the model from the code must equal
        ' the values read from this machine, and the prefix must be a known one.
        If IdProcesador = idProcesadorEquipo And Modelo = idMb And Reg Then
            NoActivos = cNetbios
            cboNoActivos.Text = NoActivos
            SaveSetting("ControldeActivos", "General", "NoActivos", cboNoActivos.Text)
            If cboNoActivos.Text = "" Then
                MsgBox("Solicite su licencia", MsgBoxStyle.Information, "Tortebex-Track")
            Else
                MsgBox("Clave Correcta se cerrara el programa para validar la clave", MsgBoxStyle.Information, "Tortebex-Track")
                Try
                    Call System.IO.File.Create(Application.StartupPath & "\Win_Sys.dll")
                Catch ex As Exception

                End Try

                SaveSetting("ControldeActivos", "General", "Registro", True)
                SaveSetting("ControldeActivos", "General", "FECHA", Fecha)
                SaveSetting("ControldeActivos", "General", "Dias", 0)
                Me.Close()
                frmPrincipalEx.Close()
            End If
        Else
            MsgBox("Clave Incorrecta", vbOKOnly, "Tortebex-Track")
        End If

    End Sub
    Private Sub btnDemo_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub frmRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboNoActivos.Text = GetSetting("ControldeActivos", "General", "NoActivos", "")
        Try
            ' GetSetting returns text, so the default False and a stored True are converted to
            ' Boolean here. If that conversion throws, the Catch leaves the labels unchanged.
            If GetSetting("ControldeActivos", "General", "Registro", False) And System.IO.File.Exists(Application.StartupPath & "\Win_Sys.dll") Then
                lblStatusReg.Text = "Producto Registrado"
                Me.Text = "Producto Registrado"
                btnRegistrar.Visible = False
                Button2.Visible = True
            Else
                lblStatusReg.Text = "Version Demo 7.2.3"
                Button1.Visible = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtCode_TextChanged(sender As Object, e As EventArgs) Handles txtCode.TextChanged

    End Sub
    ''' <summary>
    ''' Picking another tier saves it right away, without any code check.
    ''' </summary>
    Private Sub cboNoActivos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNoActivos.SelectedIndexChanged
        SaveSetting("ControldeActivos", "General", "NoActivos", cboNoActivos.Text)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With frmRegistrando
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        txtCode.Enabled = True
        btnRegistrar.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the Registro setting and deletes the marker file, which puts the form back into demo
    ''' mode.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SaveSetting("ControldeActivos", "General", "Registro", False)
        Try
            lblStatusReg.Text = "Version Demo 7.2.3"
            Button1.Visible = True
            If System.IO.File.Exists(Application.StartupPath & "\Win_Sys.dll") Then
                System.IO.File.Delete(Application.StartupPath & "\Win_Sys.dll")
            End If
        Catch ex As Exception

        End Try

        ' Lets pending UI messages run so the label change shows at once.
        Application.DoEvents()
    End Sub
End Class
