''' <summary>
''' Signs in through the program's own start: frmPrincipalEx's Load runs its login loop on
''' frmacceso, which the Ui answers with the given user in the seeded business unit.
''' </summary>
Friend Module Sesion
    ''' <summary>The program's default form instances (My.Forms), shared with the test thread.</summary>
    Friend ReadOnly Property Forms As prjCtrlActivos.My.MyProject.MyForms
        Get
            Return prjCtrlActivos.My.MyProject.Forms
        End Get
    End Property

    Public Sub Login(ui As Ui, usuario As String, pass As String)
        ui.OnForm(Of frmacceso)(Sub(f)
                                    f.comboun.SelectedIndex = 0
                                    f.txtUsuario.Text = usuario
                                    f.txtPassword.Text = pass
                                    f.btnAceptar.PerformClick()
                                End Sub)
    End Sub

    ''' <summary>
    ''' Closes what earlier tests left open, so each test starts from a fresh main window. The login and the
    ''' dialogs and message boxes windows own are disposed first: Mono's finalizer of a dialog whose owner is
    ''' gone throws and ends the test run.
    ''' </summary>
    Public Sub CerrarTodo()
        Dim abiertas = Application.OpenForms.Cast(Of Form)().ToList()
        For Each f In abiertas
            For Each o In f.OwnedForms
                o.Dispose()
            Next
        Next
        Forms.frmacceso.Dispose()
        abiertas.Reverse()
        For Each f In abiertas
            f.Close()
        Next
    End Sub

    ''' <summary>Shows the main window signed in as the seeded administrator and returns it.</summary>
    Public Function Entrar(Optional usuario As String = "admin", Optional pass As String = "admin") As frmPrincipalEx
        CerrarTodo()
        Using ui As New Ui
            Login(ui, usuario, pass)
            Forms.frmPrincipalEx.Show()
            ui.Drain()
        End Using
        Return Forms.frmPrincipalEx
    End Function

    ''' <summary>The first field of a query on the program's database; values go in as @p0, @p1...</summary>
    Public Function Db(sql As String, ParamArray valores() As Object) As Object
        Using cn As New SqlClient.SqlConnection(New TortebexInfoSystem.AccesoBD().Cadena), cmd As New SqlClient.SqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Answers the next open/save file dialog (Mono's) with the path.</summary>
    Public Sub Archivo(ui As Ui, ruta As String)
        Const bf = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ui.Then_(Function()
                     Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                     If f Is Nothing Then Return False
                     Dim d = f.GetType().GetField("owner", bf).GetValue(f)
                     CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(d), ComboBox).Text = ruta
                     GetType(FileDialog).GetMethod("OnClickOpenSaveButton", bf).Invoke(d, {Nothing, EventArgs.Empty})
                     Return True
                 End Function)
    End Sub

    ''' <summary>Ticks a check box cell as a click ticks it: the cell is left in edit mode.</summary>
    Public Sub MarcarConClic(celda As DataGridViewCell)
        GetType(DataGridViewCheckBoxCell).GetMethod("OnContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(celda, {New DataGridViewCellEventArgs(celda.ColumnIndex, celda.RowIndex)})
    End Sub

    ''' <summary>The cells of an exported workbook, one row a line, read back through the Excel stand-in, which refuses
    ''' a file a spreadsheet program can't open.</summary>
    Public Function Celdas(ruta As String) As String
        Dim ws = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(ruta).ActiveSheet
        Return String.Join(vbLf, Enumerable.Range(1, 300).Select(Function(r) String.Join(",", Enumerable.Range(1, 20).Select(Function(c) Convert.ToString(ws.Cells(r, c).Value)))))
    End Function
End Module
