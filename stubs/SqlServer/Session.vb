' Stand-in for Microsoft SQL Server (part of stubs/SqlServer): one client session on PostgreSQL.
' Runs translated statements with SQL Server's session behaviour (DATEFORMAT dmy, the current
' database as the schema search path, nvarchar parameters converted to what they meet).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes

Public Class QueryResult
    Public Columns As List(Of String)
    Public TypeNames As List(Of String)
    Public Scales As List(Of Integer?)
    Public Rows As New List(Of Object())
    Public RecordsAffected As Integer
    Public ReadOnly Property IsQuery As Boolean
        Get
            Return Columns IsNot Nothing
        End Get
    End Property
End Class

Public Class Session
    Implements IDisposable

    Private ReadOnly conn As NpgsqlConnection
    Public Property Database As String = "talvatix"

    Public Sub New()
        conn = New NpgsqlConnection(PgConnectionString)
        conn.Open()
        Exec("SET DateStyle = 'ISO, DMY'")
        UseDatabase(Database)
    End Sub

    Public Sub UseDatabase(db As String)
        Database = db.ToLowerInvariant()
        Exec("SET search_path TO " & Translator.PgName(Database) & ", public")
    End Sub

    Private Sub Exec(sql As String)
        Using cmd As New NpgsqlCommand(sql, conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs a script of GO-separated batches, each of one or more statements.</summary>
    Public Sub RunScript(script As String)
        For Each batch In Regex.Split(script, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            Execute(batch, New List(Of KeyValuePair(Of String, Object)))
        Next
    End Sub

    ''' <summary>Translates and runs a T-SQL batch; parameters are (name with @, value).</summary>
    Public Function Execute(tsql As String, parameters As List(Of KeyValuePair(Of String, Object))) As List(Of QueryResult)
        Dim results As New List(Of QueryResult)
        Dim tokens = Translator.Tokenize(tsql)
        For Each stmt In Translator.SplitStatements(tokens)
            Dim tr As New Translator()
            For Each p In parameters
                tr.Declared.Add(p.Key)
            Next
            tr.ColumnProbe = Function(sql) Run(sql, tr, parameters).Columns
            Dim useDb As String = Nothing
            Dim sqlText = tr.Translate(stmt, useDb)
            If useDb IsNot Nothing Then UseDatabase(useDb)
            If sqlText Is Nothing Then Continue For
            Dim res = Run(sqlText, tr, parameters)
            Dim spelling = Spellings(stmt)
            If res.IsQuery Then
                For c = 0 To res.Columns.Count - 1
                    Dim name = res.Columns(c)
                    Dim original As String = Nothing
                    If name = "?column?" Then
                        res.Columns(c) = ""
                    ElseIf spelling.TryGetValue(name, original) OrElse Translator.Catalog.TryGetValue(name, original) Then
                        res.Columns(c) = original
                    End If
                Next
            End If
            results.Add(res)
        Next
        Return results
    End Function

    ''' <summary>Each name of the statement in its written spelling, by lower case.</summary>
    Private Shared Function Spellings(stmt As List(Of Tok)) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each t In stmt
            If Translator.IsName(t) AndAlso Not d.ContainsKey(t.Text) Then d(t.Text) = t.Text
        Next
        Return d
    End Function

    Private Function Run(sql As String, tr As Translator, parameters As List(Of KeyValuePair(Of String, Object))) As QueryResult
        ' A name in ParamOrder with no matching parameter makes First throw
        ' InvalidOperationException, where SQL Server answers with its own error for a parameter
        ' that was not supplied; names match case-insensitively.
        Dim values = tr.ParamOrder.Select(Function(n) parameters.First(Function(p) p.Key.Equals(n, StringComparison.OrdinalIgnoreCase)).Value).ToList()
        Dim typedAsText = False
        Dim emptyAsZero = False
        Do
            Try
                Return RunOnce(sql, values, typedAsText, emptyAsZero)
            Catch ex As PostgresException When ex.SqlState = "22P02" AndAlso Not emptyAsZero AndAlso values.Any(Function(v) TypeOf v Is String AndAlso CStr(v) = "")
                ' SQL Server converts '' to 0 where a number is expected
                emptyAsZero = True
            Catch ex As PostgresException When ex.SqlState = "42P18" AndAlso Not typedAsText
                ' a parameter whose type nothing around it tells: nvarchar, as sent
                typedAsText = True
            End Try
        Loop
    End Function

    Private Function RunOnce(sql As String, values As List(Of Object), typedAsText As Boolean, emptyAsZero As Boolean) As QueryResult
        Using cmd As New NpgsqlCommand(sql, conn)
            For Each v In values
                Dim p As New NpgsqlParameter()
                p.NpgsqlDbType = If(typedAsText, NpgsqlDbType.Text, NpgsqlDbType.Unknown)
                Dim text = AsText(v)
                ' Once this retry is on, every empty string parameter is sent as "0", including
                ' one that meets a text column, while SQL Server turns '' into 0 only where a
                ' number is expected.
                If emptyAsZero AndAlso text = "" Then text = "0"
                p.Value = If(text Is Nothing, DBNull.Value, CObj(text))
                cmd.Parameters.Add(p)
            Next
            Using reader = cmd.ExecuteReader()
                Dim res As New QueryResult()
                If reader.FieldCount > 0 Then
                    res.Columns = New List(Of String)
                    res.TypeNames = New List(Of String)
                    res.Scales = New List(Of Integer?)
                    Dim schema = reader.GetColumnSchema()
                    For c = 0 To reader.FieldCount - 1
                        res.Columns.Add(reader.GetName(c))
                        res.TypeNames.Add(reader.GetDataTypeName(c))
                        res.Scales.Add(If(schema(c).NumericPrecision.HasValue, schema(c).NumericScale, Nothing))
                    Next
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        For c = 0 To reader.FieldCount - 1
                            row(c) = If(reader.IsDBNull(c), Nothing, reader.GetValue(c))
                        Next
                        res.Rows.Add(row)
                    End While
                End If
                While reader.NextResult() : End While
                res.RecordsAffected = Math.Max(reader.RecordsAffected, 0)
                Return res
            End Using
        End Using
    End Function

    ''' <summary>A parameter as text of no declared type, so PostgreSQL reads it as what it meets.</summary>
    Private Shared Function AsText(v As Object) As String
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        Select Case True
            Case TypeOf v Is String : Return CStr(v)
            Case TypeOf v Is Date : Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
            Case TypeOf v Is Boolean : Return If(CBool(v), "1", "0")
            Case TypeOf v Is Double : Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
        End Select
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        conn.Dispose()
    End Sub
End Class
