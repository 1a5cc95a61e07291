Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Connection to the program's database, built from the connection settings that the
''' configuration screen saves under ControldeActivos\General.
''' </summary>
Public Class AccesoBD
    Private Const cstAplicacion As String = "ControldeActivos"
    Private Const cstGeneral As String = "General"

    ''' <summary>
    ''' SqlClient connection string. Security "True" means Windows authentication; otherwise the
    ''' SQL login in Usuario with the password in Pass, or in Password where Pass was never saved.
    ''' </summary>
    Public ReadOnly Property Cadena() As String
        Get
            Dim oCadena As New SqlConnectionStringBuilder
            oCadena.DataSource = GetSetting(cstAplicacion, cstGeneral, "Server", "")
            oCadena.InitialCatalog = GetSetting(cstAplicacion, cstGeneral, "DB", "")
            If GetSetting(cstAplicacion, cstGeneral, "Security", "") = "True" Then
                oCadena.IntegratedSecurity = True
            Else
                oCadena.UserID = GetSetting(cstAplicacion, cstGeneral, "Usuario", "")
                oCadena.Password = GetSetting(cstAplicacion, cstGeneral, "Pass", GetSetting(cstAplicacion, cstGeneral, "Password", ""))
            End If
            Return oCadena.ConnectionString
        End Get
    End Property

    ''' <summary>
    ''' A new connection on Cadena, returned closed: callers open and close it.
    ''' </summary>
    Public ReadOnly Property CadenaSQL() As SqlConnection
        Get
            Return New SqlConnection(Cadena)
        End Get
    End Property

    ''' <summary>
    ''' Appends one dated line to ErrorLog.txt in the user's application data folder. Never throws,
    ''' so it is safe inside a Catch.
    ''' </summary>
    Public Sub ErrorLog(ByVal pstrMensaje As String, ByVal pstrOrigen As String)
        Try
            Dim strCarpeta As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), cstAplicacion)
            Directory.CreateDirectory(strCarpeta)
            File.AppendAllText(Path.Combine(strCarpeta, "ErrorLog.txt"), Format(Now, "yyyy-MM-dd HH:mm:ss") & " [" & pstrOrigen & "] " & pstrMensaje & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub
End Class
