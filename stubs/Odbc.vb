' Stand-in for System.Data.Odbc with the Microsoft Text Driver and Tally's ODBC server, which cannot
' be had here (Mono's Odbc needs a native driver). A folder of CSV files is the database: with
' DBQ=folder, "Select * from [file.csv]" reads that file, row 1 the column names and every value
' text. Data Source=TallyODBC is Tally's stand-in: the folder TallyODBC in the data folder (the
' DataDirectory, else the program's folder), where table Ledger is Ledger.csv, and the WHERE clause
' of the query is applied as a DataTable filter.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.FileIO

Namespace Global.System.Data.Odbc

    Public Class OdbcConnection
        Friend ReadOnly ConnectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' The folder that holds the tables.
        ''' </summary>
        Friend Function Folder() As String
            If Regex.IsMatch(ConnectionString, "Data Source\s*=\s*TallyODBC", RegexOptions.IgnoreCase) Then
                Return Path.Combine(MobUtils.CService.DataFolder, "TallyODBC")
            End If
            Return Regex.Match(ConnectionString, "DBQ\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
        End Function
    End Class

    Public Class OdbcDataAdapter
        Private ReadOnly mSql As String
        Private ReadOnly mConnection As OdbcConnection

        Public Sub New(ByVal selectCommandText As String, ByVal connection As OdbcConnection)
            mSql = selectCommandText
            mConnection = connection
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim m As Match = Regex.Match(mSql, "from\s+(\[[^\]]+\]|\S+)(\s+where\s+(.*))?$", RegexOptions.IgnoreCase)
            Dim table As String = m.Groups(1).Value.Trim("["c, "]"c)
            If Path.GetExtension(table) = "" Then table &= ".csv"
            Dim file As String = MobUtils.CService.FindPath(Path.Combine(mConnection.Folder(), table))
            If Not IO.File.Exists(file) Then Throw New OdbcException(String.Format("[Microsoft][ODBC Text Driver] The Microsoft Jet database engine could not find the object '{0}'.", table))

            Dim dt As New DataTable
            Using parser As New TextFieldParser(file)
                parser.SetDelimiters(",")
                parser.HasFieldsEnclosedInQuotes = True
                If Not parser.EndOfData Then
                    For Each name As String In parser.ReadFields()
                        dt.Columns.Add(name.Trim(), GetType(String))
                    Next
                End If
                While Not parser.EndOfData
                    Dim fields() As String = parser.ReadFields()
                    Dim values(dt.Columns.Count - 1) As Object
                    For c As Integer = 0 To Math.Min(fields.Length, values.Length) - 1
                        values(c) = fields(c)
                    Next
                    dt.Rows.Add(values)
                End While
            End Using
            If m.Groups(3).Success Then dt.DefaultView.RowFilter = m.Groups(3).Value
            dataTable.Merge(dt.DefaultView.ToTable())
            Return dt.DefaultView.Count
        End Function
    End Class

    Public Class OdbcException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class
End Namespace
