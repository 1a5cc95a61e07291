' Stands in for System.Data.OleDb with the ACE provider: reads Excel sheets (.xlsx, .xls) through ExcelDataReader.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits DbException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OleDbConnectionStringBuilder
        Inherits DbConnectionStringBuilder
        Public Property Provider As String
            Get
                Return If(ContainsKey("Provider"), CStr(Me("Provider")), "")
            End Get
            Set(value As String)
                Me("Provider") = value
            End Set
        End Property
        Public Property DataSource As String
            Get
                Return If(ContainsKey("Data Source"), CStr(Me("Data Source")), "")
            End Get
            Set(value As String)
                Me("Data Source") = value
            End Set
        End Property
    End Class

    Public Class OleDbConnection
        Inherits ComponentModel.Component
        Public Property ConnectionString As String

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' Each query reads the workbook afresh, so Open only checks that it can be read and Close has nothing to release.
        Public Sub Open()
            ' A workbook that is missing or cannot be read throws FileStream's IOException here,
            ' not the OleDbException the ACE provider raises from Open.
            OpenWorkbook().Dispose()
        End Sub

        Public Sub Close()
        End Sub

        Private Function OpenWorkbook() As Stream
            ' Only Data Source is taken from the connection string. Provider and Extended
            ' Properties such as HDR=NO or IMEX=1 are ignored, so the first row is always read as
            ' headers, whereas ACE honours them.
            Dim csb As New OleDbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Return New FileStream(csb.DataSource.Trim(), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        End Function

        ' The sheet as ACE gives it with HDR=YES: first row as column names, a column whose cells share one type keeps it (numbers Double), else text.
        Private Function ReadSheet(sheet As String) As DataTable
            Using stream = OpenWorkbook(), reader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                Do
                    If String.Equals(reader.Name, sheet, StringComparison.OrdinalIgnoreCase) Then
                        Dim rows As New List(Of Object())
                        While reader.Read()
                            Dim cells(reader.FieldCount - 1) As Object
                            For c = 0 To cells.Length - 1
                                cells(c) = reader.GetValue(c)
                            Next
                            rows.Add(cells)
                        End While
                        Dim t As New DataTable(sheet)
                        For c = 0 To reader.FieldCount - 1
                            Dim colType As Type = Nothing
                            For r = 1 To rows.Count - 1
                                Dim v = rows(r)(c)
                                If v Is Nothing Then Continue For
                                If colType Is Nothing Then colType = v.GetType() Else If colType IsNot v.GetType() Then colType = GetType(String)
                            Next
                            Dim name = If(rows.Count > 0, Convert.ToString(rows(0)(c)).Trim(), "")
                            If name = "" OrElse t.Columns.Contains(name) Then name = "F" & (c + 1)
                            t.Columns.Add(name, If(colType, GetType(String)))
                        Next
                        For r = 1 To rows.Count - 1
                            t.Rows.Add(Array.ConvertAll(rows(r), Function(v) If(v Is Nothing, DBNull.Value, v)))
                        Next
                        Return t
                    End If
                Loop While reader.NextResult()
            End Using
            Throw New OleDbException("The Microsoft Access database engine could not find the object '" & sheet & "$'. Make sure the object exists and that you spell its name and the path name correctly.")
        End Function

        ' Answers: select * | count(col) | distinct col | col[, col] from [Sheet$] [order by col].
        Friend Function Query(sql As String) As DataTable
            Dim m = Regex.Match(sql, "^\s*select\s+(?<what>.+?)\s+from\s+\[(?<sheet>[^\]]+)\$\]\s*(order\s+by\s+(?<order>.+?))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Throw New OleDbException("Syntax error in query: " & sql)
            Dim t = ReadSheet(m.Groups("sheet").Value)
            Dim what = m.Groups("what").Value.Trim()
            Dim count = Regex.Match(what, "^count\s*\(\s*(?<col>.+?)\s*\)$", RegexOptions.IgnoreCase)
            Dim distinct = Regex.Match(what, "^distinct\s+(?<cols>.+)$", RegexOptions.IgnoreCase)
            Dim cols = If(distinct.Success, distinct.Groups("cols").Value, If(count.Success, count.Groups("col").Value, what)).Split(","c)
            For i = 0 To cols.Length - 1
                cols(i) = cols(i).Trim().Trim("["c, "]"c)
                If cols(i) <> "*" AndAlso Not t.Columns.Contains(cols(i)) Then Throw New OleDbException("No value given for one or more required parameters.")
            Next
            If count.Success Then
                Dim result As New DataTable(t.TableName)
                result.Columns.Add("Expr1000", GetType(Integer))
                result.Rows.Add(If(cols(0) = "*", t.Rows.Count, t.Select("[" & cols(0) & "] IS NOT NULL").Length))
                Return result
            End If
            Dim view As New DataView(t)
            view.Sort = If(m.Groups("order").Success, m.Groups("order").Value, If(distinct.Success, "[" & String.Join("],[", cols) & "]", ""))
            Return If(what = "*", view.ToTable(), view.ToTable(distinct.Success, cols))
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits DataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Overrides Function Fill(dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Overloads Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Using reader = SelectCommand.Connection.Query(SelectCommand.CommandText).CreateDataReader()
                Return Fill(dataSet, srcTable, reader, 0, 0)
            End Using
        End Function
    End Class

End Namespace
