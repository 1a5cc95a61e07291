' Creates a SQL Server database on a local instance the user picks. On load, the form reads the
' installed instance names from the registry and fills the combo box, showing the default instance
' as "(local)". The button then connects to master with Windows authentication, runs CREATE
' DATABASE and reports the result in the label.
Imports System.Data.SqlClient
Imports Microsoft.Win32


Public Class frmCrearBD
    Private Sub btnCrearBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrearBase.Click
        LabelInfo.Text = "Creando la base de datos..."
        LabelInfo.Refresh()
        Dim cnn As New SqlClient.SqlConnection("Server=" & cboInstancias.Text & "; database=master; integrated security=yes")
        ' Doubling "]" keeps the name inside the bracketed identifier, so "a]b" becomes [a]]b].
        Dim strcmd As String = "CREATE DATABASE [" & txtBase.Text.Replace("]", "]]") & "]"
        Dim cmd As New SqlClient.SqlCommand(strcmd, cnn)

        Try
            cnn.Open()
            cmd.ExecuteNonQuery()
            LabelInfo.Text = "Base de datos creada correctamente"
        Catch ex As Exception
            LabelInfo.Text = "Error al crear la base de datos"
            MessageBox.Show(ex.Message, "Error al crear la base", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed only if Open succeeded.
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

        LabelInfo.Refresh()

    End Sub
    Private Function instanciasInstaladas() As String()
        Using localKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server", False)
            ' A missing key or value yields an empty array, so the load loop adds no items.
            If localKey Is Nothing Then Return New String() {}
            Dim instancias As String() = CType(localKey.GetValue("InstalledInstances"), String())
            If instancias Is Nothing Then Return New String() {}
            Return instancias
        End Using
    End Function

    Private Sub frmCrearBD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelInfo.Text = "Cargando las instancias..."
        ' Showing the form first lets the loading message appear while the registry is read.
        Me.Show()
        For Each instancia As String In instanciasInstaladas()
            ' The default instance is reached without an instance name.
            If instancia = "MSSQLSERVER" Then
                cboInstancias.Items.Add("(local)")
            Else
                cboInstancias.Items.Add("(local)\" & instancia)
            End If
        Next
        cboInstancias.Text = "(local)"
        LabelInfo.Text = "Indica la base de datos a crear y selecciona la instancia"
    End Sub
End Class
