'Stand-in for the Jet OLE DB text driver (Provider=Microsoft.Jet.OLEDB.4.0, Extended Properties
'"Text;HDR=YES;FMT=Delimited"), a Windows component that is not to be had here; Mono's own
'System.Data.OleDb is not implemented. The program's build compiles this file in where the real
'provider is absent. Only the members that Form1.readFile calls.
Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class OleDbDataAdapter

        Public Property SelectCommand As OleDbCommand

        'Data Source のフォルダがデータベース、SELECT * FROM [name] の name がその中のファイル。
        '一行目が列名 (HDR=YES)、カンマ区切り、Shift_JIS。読んだ行数を返す
        Public Function Fill(ByVal table As DataTable) As Integer
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = SelectCommand.Connection.ConnectionString
            Dim sql As String = SelectCommand.CommandText
            Dim start As Integer = sql.IndexOf("[") + 1
            Dim name As String = sql.Substring(start, sql.LastIndexOf("]") - start)
            Dim count As Integer = 0

            Using parser As New TextFieldParser(Path.Combine(CStr(builder("Data Source")), name), Encoding.GetEncoding(932))
                parser.SetDelimiters(",")
                For Each column As String In parser.ReadFields()
                    table.Columns.Add(column)
                Next
                Do Until parser.EndOfData
                    table.Rows.Add(parser.ReadFields())
                    count += 1
                Loop
            End Using
            Return count
        End Function

    End Class

End Namespace
