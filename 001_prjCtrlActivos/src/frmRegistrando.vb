''' <summary>
''' Builds a machine-bound registration code. The first button reads hardware details through the
''' Info object, joins the user name, a fixed "13" segment, the processor ID and the model into a
''' dot-separated string, and shows it run through EncrypString with CodeEnc1 in mode 1. Two hidden
''' buttons, revealed by clicking Label1, rerun EncrypString on the trimmed text box contents in
''' mode 2 or mode 1. Instance keeps one live form shared by all callers.
''' </summary>
Public Class frmRegistrando
    Dim CodeEnc1 As String = "YOUR_ENCRYPTION_KEY_1"
    Dim CodeEnc2 As String = "YOUR_ENCRYPTION_KEY_2"

    Dim info As New TortebexInfoSystem.Info

    Public Modelo() As String = {"", "", "", "", ""}
    Public Tipo() As String = {"", "", "", "", ""}
    Public NumeroSerie() As String = {"", "", "", "", ""}
    Public IDProcesador() As String = {"", "", "", "", ""}
    Private Shared i As frmRegistrando = Nothing

    Public Shared Function Instance() As frmRegistrando
        ' A new form is built only if none exists or the old one was disposed; showing it is left
        ' to the caller.
        If i Is Nothing OrElse i.IsDisposed() Then
            i = New frmRegistrando()
        End If
        i.BringToFront()
        Return i
    End Function
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        txtCode.Text = ""
        txtCode.UseSystemPasswordChar = False
        ' Main runs before the getters, which read index 0, the first entry.
        info.Main()

        Dim ProductId As String = info.getIdProcesadorP(0)
        Dim Modelo As String = info.getModeloP(0)

        Dim key As Byte()
        key = {0, 0, 0}

        Dim strToHash As String
        Dim Ser As String = Environment.UserName.ToString
        Try
            ' For example, user ana, processor ID X1 and model M give "ana.13.X1.M." with a
            ' trailing dot.
            strToHash = Ser + "." + "13." + ProductId + "." + Modelo + "."
            txtCode.Text = EncrypString(strToHash, CodeEnc1, 1)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtCode_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCode.TextChanged

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        Dim str As String
        Dim str2 As String
        Try
            str = Trim(txtCode.Text)
            ' Mode 2 differs from the mode 1 used elsewhere; the result replaces the input in the
            ' same box, so steps can be chained.
            str2 = EncrypString(str, CodeEnc1, 2)
            txtCode.Text = str2
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        Dim str As String
        Try
            str = Trim(txtCode.Text)
            txtCode.Text = EncrypString(str, CodeEnc1, 1)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        ' These two buttons become visible only here.
        Button3.Visible = True
        Button2.Visible = True
    End Sub
End Class
