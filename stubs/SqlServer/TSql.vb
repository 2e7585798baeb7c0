' Part of the SQL Server stand-in: the T-SQL spellings that RAAS and src/RAAS.sql use and MariaDB
' lacks, each mapped to MariaDB's own. Quoted text is never touched.
Module TSql

    Private ReadOnly Spellings(,) As String = {
        {"\bIDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "AUTO_INCREMENT"},
        {"\bbit\b", "BOOLEAN"},
        {"\bnvarchar\s*\(\s*max\s*\)", "LONGTEXT"},
        {"\bGETDATE\s*\(\s*\)", "CURRENT_TIMESTAMP"},
        {"\bDateAdd\s*\(\s*(d|dd|day)\s*,", "TIMESTAMPADD(DAY,"}}

    ' A MariaDB session that reads string literals as T-SQL does (a backslash is plain text).
    Function Connect(ByVal cs As String) As MySqlConnection
        Dim db As New MySqlConnection(cs)
        db.Open()
        Call New MySqlCommand("set sql_mode = concat(@@sql_mode, ',NO_BACKSLASH_ESCAPES')", db).ExecuteNonQuery()
        Return db
    End Function

    ' The statements of a batch (split at semicolons outside quotes), in MariaDB's spelling.
    Function Statements(ByVal batch As String) As List(Of String)
        Dim result As New List(Of String)
        Dim current As New StringBuilder
        For Each part As String In Regex.Split(batch, "('(?:[^']|'')*')")
            If Not part.StartsWith("'") Then
                For i As Integer = 0 To Spellings.GetUpperBound(0)
                    part = Regex.Replace(part, Spellings(i, 0), Spellings(i, 1), RegexOptions.IgnoreCase)
                Next
                Dim pieces() As String = part.Split(";"c)
                For i As Integer = 1 To pieces.Length - 1
                    current.Append(pieces(i - 1))
                    If current.ToString.Trim <> "" Then result.Add(current.ToString)
                    current.Length = 0
                Next
                part = pieces(pieces.Length - 1)
            End If
            current.Append(part)
        Next
        If current.ToString.Trim <> "" Then result.Add(current.ToString)
        Return result
    End Function

End Module
