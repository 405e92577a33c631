' Stand-in for System.Data.OleDb and the Jet (Access) provider: Mono's OleDb classes only throw
' NotImplementedException. A Jet connection is handed to SQLite through Mono.Data.Sqlite: the Access
' SQL the program writes is taken as it is, with parameters bound by position, SELECT @@Identity as
' the connection's last autonumber and month()/day() reading a date. A missing database file is
' created from SF.sql in the program's folder. An "Excel 8.0" connection reads the workbook of its
' Data Source through ExcelDataReader: each sheet is a table "Sheet1$", HDR=Yes makes row 1 the
' column names (else F1, F2, ...).
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite
Imports ExcelDataReader

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Boolean] = 11
        [Integer] = 3
        [Date] = 7
        VarWChar = 202
    End Enum

    Public Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbException
        Inherits ExternalException

        Public Sub New(ByVal message As String, ByVal errorCode As Integer, ByVal inner As Exception)
            MyBase.New(message, inner)
            HResult = errorCode
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Private mConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            mConnectionString = connectionString
        End Sub

        Public Property ConnectionString() As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                mConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        ''' <summary>
        ''' The value of one key of the connection string, e.g. "Data Source".
        ''' </summary>
        Friend Function GetSetting(ByVal key As String) As String
            Dim m As Match = Regex.Match(mConnectionString, "(^|;)\s*" & key & "\s*=\s*(""[^""]*""|[^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return ""
            Return m.Groups(2).Value.Trim().Trim(""""c)
        End Function

        ''' <summary>
        ''' The file of a Data Source, with |DataDirectory| resolved, backslashes as folders, and found
        ''' whatever the case of its letters.
        ''' </summary>
        Friend Function DataSourceFile() As String
            Dim source As String = GetSetting("Data Source")
            If source.StartsWith("|DataDirectory|", StringComparison.OrdinalIgnoreCase) Then
                source = Path.Combine(MobUtils.CService.DataFolder, source.Substring("|DataDirectory|".Length).TrimStart("\"c, "/"c))
            End If
            Return MobUtils.CService.FindPath(source.Replace("\"c, Path.DirectorySeparatorChar))
        End Function

        Friend ReadOnly Property IsExcel() As Boolean
            Get
                Return GetSetting("Extended Properties").StartsWith("Excel", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        ''' <summary>
        ''' Every sheet of the workbook, by its table name "Sheet1$".
        ''' </summary>
        Friend Function ReadSheets() As Dictionary(Of String, DataTable)
            ' Real Jet takes HDR=Yes as the default for Excel when HDR is not given, but here row
            ' 1 becomes the column names only when "HDR=Yes" appears in Extended Properties;
            ' otherwise columns are F1, F2 and so on.
            Dim header As Boolean = GetSetting("Extended Properties").IndexOf("HDR=Yes", StringComparison.OrdinalIgnoreCase) >= 0
            Dim sheets As New Dictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)
            Using stream As FileStream = IO.File.OpenRead(DataSourceFile()), reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                Do
                    Dim dt As New DataTable(reader.Name & "$")
                    Dim first As Boolean = True
                    While reader.Read()
                        If first Then
                            For c As Integer = 0 To reader.FieldCount - 1
                                Dim name As String = If(header, reader.GetValue(c) & "", "")
                                dt.Columns.Add(If(name = "" OrElse dt.Columns.Contains(name), "F" & (c + 1), name), GetType(Object))
                            Next
                            first = False
                            If header Then Continue While
                        End If
                        Dim values(dt.Columns.Count - 1) As Object
                        For c As Integer = 0 To Math.Min(reader.FieldCount, dt.Columns.Count) - 1
                            values(c) = If(reader.GetValue(c), DBNull.Value)
                        Next
                        dt.Rows.Add(values)
                    End While
                    sheets(dt.TableName) = dt
                Loop While reader.NextResult()
            End Using
            Return sheets
        End Function

        ''' <summary>
        ''' The schema Guid and restrictions are ignored, and the workbook's sheets are always
        ''' listed with only TABLE_NAME and TABLE_TYPE. The real method returns the provider's full
        ''' schema rowset, filtered by the restrictions.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("TABLE_NAME", GetType(String))
            dt.Columns.Add("TABLE_TYPE", GetType(String))
            For Each name As String In ReadSheets().Keys
                dt.Rows.Add(name, "TABLE")
            Next
            Return dt
        End Function

        Public Sub Open()
            Dim file As String = DataSourceFile()
            If IsExcel Then
                If Not IO.File.Exists(file) Then Throw New OleDbException(String.Format("Could not find file '{0}'.", file), -2147467259, Nothing)
                ' For Excel, nothing is opened, so State still reports Closed afterwards, whereas
                ' a real OleDbConnection reports Open.
                Exit Sub
            End If
            ' Real Jet fails on a missing .mdb file, but here a missing file is created and filled
            ' from SF.sql, provided its folder exists.
            Dim isNew As Boolean = Not IO.File.Exists(file)
            If isNew AndAlso Not Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(file))) Then
                Throw New OleDbException(String.Format("Could not find file '{0}'.", file), -2147467259, Nothing)
            End If
            Sqlite = New SqliteConnection("Data Source=" & file)
            Sqlite.Open()
            If isNew Then
                Using cmd As New SqliteCommand(IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SF.sql")), Sqlite)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public ParameterName As String
        Public OleDbType As OleDbType
        Public Value As Object

        ''' <summary>
        ''' A Date parameter takes a date given as text, as Jet does.
        ''' </summary>
        Friend Function BoundValue() As Object
            If OleDbType = OleDbType.Date AndAlso TypeOf Value Is String Then Return CDate(Value)
            Return If(Value, DBNull.Value)
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly mList As New List(Of OleDbParameter)

        Public Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .OleDbType = type}
            mList.Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .Value = value}
            mList.Add(p)
            Return p
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As OleDbParameter
            Get
                ' A name that is not in the list throws InvalidOperationException from First. The
                ' real collection throws IndexOutOfRangeException.
                Return mList.First(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), name.TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Friend ReadOnly Property Items() As List(Of OleDbParameter)
            Get
                Return mList
            End Get
        End Property

        Public Sub Clear()
            mList.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public CommandText As String
        Public Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' The command for SQLite: Access SQL rewritten, each @name in order bound to the next
        ''' parameter, whatever its name.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim sql As String = Regex.Replace(CommandText, "@@Identity", "last_insert_rowid()", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bmonth\s*\(", "strftime('%m',", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bday\s*\(", "strftime('%d',", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "strftime\('%(m|d)',([^()]*)\)", "CAST(strftime('%$1',$2) AS INTEGER)")
            Dim cmd As New SqliteCommand(Connection.Sqlite)
            Dim sb As New StringBuilder
            Dim inQuote As Boolean = False
            Dim n As Integer = 0
            Dim i As Integer = 0
            While i < sql.Length
                Dim ch As Char = sql(i)
                If ch = "'"c Then inQuote = Not inQuote
                If ch = "@"c AndAlso Not inQuote Then
                    Dim j As Integer = i + 1
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    If n >= Parameters.Count Then Throw New OleDbException("No value given for one or more required parameters.", -2147217904, Nothing)
                    sb.Append("@p").Append(n)
                    cmd.Parameters.AddWithValue("@p" & n, Parameters.Items(n).BoundValue())
                    n += 1
                    i = j
                Else
                    sb.Append(ch)
                    i += 1
                End If
            End While
            cmd.CommandText = sb.ToString()
            Return cmd
        End Function

        ''' <summary>
        ''' Runs work against SQLite, giving its errors as OleDbException.
        ''' </summary>
        Friend Shared Function Run(Of T)(ByVal work As Func(Of T)) As T
            Try
                Return work()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, CInt(ex.ErrorCode), ex)
            End Try
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function() ToSqlite().ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function() ToSqlite().ExecuteScalar())
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return Run(Function() New OleDbDataReader(ToSqlite().ExecuteReader()))
        End Function

        ''' <summary>
        ''' The body is empty, so nothing is released, unlike the real command's Dispose.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly mReader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            mReader = reader
        End Sub

        Public Function Read() As Boolean
            Return mReader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mReader(name)
            End Get
        End Property

        Public Sub Close()
            mReader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly mCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            mCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal connection As OleDbConnection)
            mCommand = New OleDbCommand(selectCommandText, connection)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            If mCommand.Connection.IsExcel Then
                ' Only the bracketed sheet name is taken from the query, and the whole sheet is
                ' returned. Any column list or WHERE clause that real Jet would apply is ignored.
                Dim sheet As String = Regex.Match(mCommand.CommandText, "\[([^\]]+)\]").Groups(1).Value
                Dim sheets As Dictionary(Of String, DataTable) = mCommand.Connection.ReadSheets()
                If Not sheets.ContainsKey(sheet) Then Throw New OleDbException(String.Format("'{0}' is not a valid name.", sheet), -2147217865, Nothing)
                dataTable.Merge(sheets(sheet))
                Return sheets(sheet).Rows.Count
            End If
            Return OleDbCommand.Run(Function() New SqliteDataAdapter(mCommand.ToSqlite()).Fill(dataTable))
        End Function
    End Class
End Namespace
