' Stand-in for the Jet/OleDb engine (Access database), which cannot be had here: the OleDb classes the
' program calls, handing the work to SQLite through Mono.Data.Sqlite. The connection string's Data Source
' names the SQLite file. The Jet SQL the program writes is translated: #date# literals, DELETE * FROM,
' positional ? parameters. Dates are stored as sortable text 'yyyy-MM-dd HH:mm:ss', whether they come as
' Date values, #…# literals (read month first as Jet reads them, in the culture's order only when that
' is no date), or text in the current culture's short-date form or the pickers' dd-MMM-yy;
' text that is a number in the culture's grouped form (FormatNumber's 1,234.50) is stored as the number.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Enum OleDbType
        [Date] = 7
        VarWChar = 202
    End Enum

    Public Class OleDbConnection
        Inherits Component

        Friend ReadOnly Db As New SqliteConnection()
        Private _connectionString, _dataSource As String

        ' Data Source names the file: |DataDirectory| and relative paths are read against the data
        ' folder; Provider and the other keys are Jet's and are ignored.
        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = value
                Dim dir As String = CStr(AppDomain.CurrentDomain.GetData("DataDirectory"))
                If String.IsNullOrEmpty(dir) Then dir = AppDomain.CurrentDomain.BaseDirectory
                Dim file As String = ""
                For Each part As String In value.Split(";"c)
                    Dim kv() As String = part.Split(New Char() {"="c}, 2)
                    If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then file = kv(1).Trim()
                Next
                file = Regex.Replace(file, "\|DataDirectory\|", Function(m) dir, RegexOptions.IgnoreCase)
                file = IO.Path.Combine(dir, file.Replace("\"c, IO.Path.DirectorySeparatorChar))
                _dataSource = file
                Db.ConnectionString = "Data Source=" & file & ";FailIfMissing=True"
            End Set
        End Property

        ' The database file the connection names.
        Public ReadOnly Property DataSource As String
            Get
                Return _dataSource
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Db.State
            End Get
        End Property

        Public Sub Open()
            Db.Open()
        End Sub

        Public Sub Close()
            Db.Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter()
            Items.Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As OleDbParameter = Add(parameterName, OleDbType.VarWChar)
            p.Value = value
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Inherits Component

        Private Const SORTABLE As String = "yyyy-MM-dd HH:mm:ss"
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection()

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ' The SQLite command for this one: the text translated, the parameters bound to the ? marks
        ' in the order they were added, whatever their names.
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "'(?:[^']|'')*'|\[[^\]]*\]|#[^#]*#", AddressOf Literal)
            Dim cmd As New SqliteCommand(sql, Connection.Db)
            For Each p As OleDbParameter In Parameters.Items
                Dim sp As SqliteParameter = cmd.CreateParameter()
                If TypeOf p.Value Is Date Then
                    sp.Value = CDate(p.Value).ToString(SORTABLE, CultureInfo.InvariantCulture)
                ElseIf TypeOf p.Value Is String Then
                    sp.Value = DateText(CStr(p.Value))
                Else
                    sp.Value = p.Value
                End If
                cmd.Parameters.Add(sp)
            Next
            Return cmd
        End Function

        ' A 'string' has a date in it turned to the sortable form; a #date# becomes such a string;
        ' a [name] is left alone, so a # or ? inside it is not taken for SQL.
        Private Shared Function Literal(ByVal m As Match) As String
            Dim t As String = m.Value
            Dim d As Date
            If t.StartsWith("[") Then Return t
            If t.StartsWith("#") Then
                If Not (Date.TryParseExact(t.Trim("#"c), {"M/d/yyyy", "M/d/yyyy H:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse TryDate(t.Trim("#"c), d, False)) Then Throw New InvalidOperationException("Syntax error in date in query expression '" & t & "'.")
                Return "'" & d.ToString(SORTABLE, CultureInfo.InvariantCulture) & "'"
            End If
            Return "'" & DateText(t.Substring(1, t.Length - 2).Replace("''", "'")).Replace("'", "''") & "'"
        End Function

        ' Text that is a date, or a LIKE pattern with a date between its % marks, in the sortable form;
        ' in a pattern a date without a time stands for the whole day. Other text goes on to NumberText.
        Private Shared Function DateText(ByVal s As String) As String
            Dim core As String = s.Trim("%"c)
            Dim d As Date
            Dim timed As Boolean
            If core = "" OrElse Not TryDate(core, d, timed) Then Return NumberText(s)
            Return s.Replace(core, d.ToString(If(timed OrElse core = s, SORTABLE, "yyyy-MM-dd"), CultureInfo.InvariantCulture))
        End Function

        ' A number grouped as the culture writes it ("1,234.50"), which Jet reads into a number
        ' column, in plain form; SQLite would keep it as text. Any other text is kept as it is.
        Private Shared Function NumberText(ByVal s As String) As String
            Dim f As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
            If Not Regex.IsMatch(s, "^-?\d{1,3}(" & Regex.Escape(f.NumberGroupSeparator) & "\d{3})+(" & Regex.Escape(f.NumberDecimalSeparator) & "\d+)?$") Then Return s
            Return Double.Parse(s, NumberStyles.Number, f).ToString(CultureInfo.InvariantCulture)
        End Function

        ' Only the exact forms the program writes: the culture's short date (CStr of a Date) or the
        ' pickers' dd-MMM-yy, alone or followed by a time.
        Private Shared Function TryDate(ByVal s As String, ByRef d As Date, ByRef timed As Boolean) As Boolean
            Dim f As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
            Dim days() As String = {f.ShortDatePattern, "dd-MMM-yy"}
            timed = False
            If Date.TryParseExact(s, days, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            timed = True
            Dim withTime() As String = (From x In days From y In {f.LongTimePattern, "h:mm:ss tt"} Select x & " " & y).ToArray()
            Return Date.TryParseExact(s, withTime, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Inherits Component

        Public Property SelectCommand As OleDbCommand
        Public Property InsertCommand As OleDbCommand
        Public Property UpdateCommand As OleDbCommand
        Public Property DeleteCommand As OleDbCommand

        ' Like Jet's adapter: opens and closes the connection itself when it is closed.
        Public Function Fill(ByVal dataSet As DataSet, Optional ByVal srcTable As String = "Table") As Integer
            Using cmd As SqliteCommand = SelectCommand.ToSqlite(), da As New SqliteDataAdapter(cmd)
                Return da.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class
End Namespace
