Public Class FormasTests
    ''' <summary>Every form of the program can be created: its designer runs and finds its resources.</summary>
    <Fact>
    Public Sub EveryFormOpensWithItsResources()
        Dim fallidas As New List(Of String)
        For Each t In GetType(frmPrincipalEx).Assembly.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract AndAlso x.GetConstructor(Type.EmptyTypes) IsNot Nothing)
            Try
                CType(Activator.CreateInstance(t), Form).Dispose()
            Catch ex As Exception
                fallidas.Add(t.Name & ": " & If(ex.InnerException, ex).Message)
            End Try
        Next
        Assert.True(fallidas.Count = 0, String.Join(vbLf, fallidas))
    End Sub
End Class
