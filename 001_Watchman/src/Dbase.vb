Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Text
''' <summary>
''' Every query and command in this class runs on the one shared connection in con.
''' ConnectToDatabase must open it before any other method is called. Most methods also reuse sqlcmd
''' and DataAdp, so each call replaces the command text left by the previous one.
''' </summary>
Public Class Dbase
    Public con As New OleDbConnection()
    ''' <summary>
    ''' Shared command and adapter. Each method sets the connection, the CommandText and the
    ''' SelectCommand again before use, so nothing from an earlier call carries over except these
    ''' objects themselves.
    ''' </summary>
    Public sqlcmd As New OleDbCommand()
    Public DataAdp As New OleDbDataAdapter()
    Public rssub As New DataTable
    Public connectionst As Boolean
    Public Sub ConnectToDatabase(ByVal connstr As String)
        ' ConnectionState.Open has the value 1, so a second call while the connection is open
        ' returns without rebuilding the connection string.
        If con.State = 1 Then Exit Sub
        Try
            ' The caller passes only the database file path. The provider and database password
            ' are fixed here, so every database this class opens must use the same password.
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & connstr & ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
            con.Open()
        Catch ex As Exception
            ' End stops the whole application after the message box, so no caller ever sees a
            ' failed connection return from this method.
            MsgBox("Connect error.", MsgBoxStyle.Critical, "Error")
            End
        End Try

    End Sub

    Public Sub ConnectionOnOff(ByVal Stat As String)
        If LCase(Stat) = "on" Then
            If con.State = ConnectionState.Closed Then
            End If
        ElseIf LCase(Stat) = "off" Then
            ' Closing only when the state is Open means "off" can be sent repeatedly without
            ' error. Any other Stat value is ignored.
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns one more than the largest value in field finm of table tbnm. The rows are sorted
    ''' ascending, so the last row holds the maximum. For example, stored values 3, 7, 9 give 10,
    ''' and an empty table gives 1.
    ''' </summary>
    Public Function autonum(ByVal tbnm As String, ByVal finm As String) As Integer
        Dim rsno As New DataTable, rcnt As Integer
        sqlcmd.CommandText = "select " & finm & " from " & tbnm & " order by " & finm & ""
        sqlcmd.Connection = con
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(rsno)
        rcnt = rsno.Rows.Count
        If rcnt > 0 Then
            ' Item(0) is the only selected column. The addition relies on the value converting to
            ' a number.
            autonum = rsno.Rows(rcnt - 1).Item(0) + 1
        Else
            autonum = 1
        End If

    End Function
    ''' <summary>
    ''' Returns how many rows of TableName have FieldName equal to KeyField. Zero means the value is
    ''' not yet used, and one or more means it already exists.
    ''' </summary>
    Public Function CheckUniqu(ByVal TableName As String, ByVal FieldName As String, ByVal KeyField As String) As Integer
        Dim ch As Boolean, dTbl As New DataTable(), iCnt As Integer, ColDataType As String
        sqlcmd.Connection = con
        sqlcmd.CommandText = "select * from " & TableName
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(dTbl)
        For i As Integer = 0 To dTbl.Columns.Count - 1
            If FieldName = dTbl.Columns(i).Caption.ToString Then
                ColDataType = dTbl.Columns(i).DataType.Name.ToString
                If LCase(ColDataType) = "string" Or LCase(ColDataType) = "datetime" Then
                    ch = True
                ElseIf LCase(ColDataType) = "int32" Then
                    ch = False
                End If
            End If
        Next i
        Dim dTbl1 As New DataTable()
        ' The key value is bound as a positional "?" parameter. The table and field names are
        ' joined into the text directly.
        Dim keyCmd As New OleDbCommand("select " & FieldName & " from " & TableName & " where " & FieldName & "=?", con)
        keyCmd.Parameters.AddWithValue("?", KeyField)
        Dim keyAdp As New OleDbDataAdapter(keyCmd)
        keyAdp.Fill(dTbl1)
        CheckUniqu = dTbl1.Rows.Count
    End Function
    ''' <summary>
    ''' Inserts one row whose values are given in the table's column order. The table is first read
    ''' with select * so that its column count and types are known. The result is "Invalid Column"
    ''' when the count does not match, "Success" after the insert, or "Invalid" when the insert
    ''' throws.
    ''' </summary>
    Public Function InsertRecord(ByVal TableName As String, ByVal ParamArray Fields() As String) As String
        Dim Data As String = "", dTbl As New DataTable(), iCount As Integer, ColDataType As String
        Dim insCmd As New OleDbCommand()
        sqlcmd.Connection = con
        sqlcmd.CommandText = "select * from " & TableName
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(dTbl)
        iCount = Fields.GetLength(0)
        ' The number of values must equal the number of columns exactly, because the insert names
        ' no columns and fills them by position.
        If iCount <> dTbl.Columns.Count Then
            InsertRecord = "Invalid Column"
            Exit Function
        Else
            ' OleDb parameters are positional, so each AddWithValue must be added in the same
            ' order as the "?" marks it fills. Every type branch adds one mark and one parameter
            ' for column i.
            For i As Integer = 0 To iCount - 1
                ColDataType = dTbl.Columns(i).DataType.Name.ToString
                If LCase(ColDataType) = "string" Or LCase(ColDataType) = "datetime" Then
                    Data = Data & "?,"
                    insCmd.Parameters.AddWithValue("?", Fields(i))
                ElseIf LCase(ColDataType) = "int32" Then
                    Data = Data & "?,"
                    insCmd.Parameters.AddWithValue("?", Fields(i))
                ElseIf LCase(ColDataType) = "decimal" Then
                    Data = Data & "?,"
                    insCmd.Parameters.AddWithValue("?", Fields(i))
                ElseIf LCase(ColDataType) = "timespan" Then
                    Data = Data & "?,"
                    insCmd.Parameters.AddWithValue("?", Fields(i))
                ElseIf LCase(ColDataType) = "double" Then
                    Data = Data & "?,"
                    insCmd.Parameters.AddWithValue("?", Fields(i))
                ElseIf Mid(LCase(ColDataType), 1, 4) = "byte" Then
                    Data = Data & "?,"
                    insCmd.Parameters.AddWithValue("?", Fields(i))
                Else
                    Data = Data & "?,"
                    insCmd.Parameters.AddWithValue("?", Fields(i))
                End If
            Next i
            ' Removes the trailing comma. For three columns, "?,?,?," becomes "?,?,?".
            Data = Mid(Data, 1, Len(Data) - 1)
            Try
                insCmd.Connection = con
                insCmd.CommandText = "insert into " & TableName & " values(" & Data & ")"
                insCmd.ExecuteNonQuery()
                InsertRecord = "Success"
            Catch ex As Exception
                InsertRecord = "Invalid"
            End Try
        End If
    End Function
    ''' <summary>
    ''' SetValue must hold one entry per column, in column order. An entry of "-" leaves that column
    ''' out of the SET list. WhereCondition is joined in as raw SQL, and "-" means no WHERE clause,
    ''' so every row is updated.
    ''' </summary>
    Public Function UpdateRecord(ByVal TableName As String, ByVal WhereCondition As String, ByVal ParamArray SetValue() As String) As String
        Dim iCnt As Integer = 0, Data As String = "", dTbl As New DataTable(), ColumnName As String = "", ColDataType As String = "", iCount As Integer
        Dim updCmd As New OleDbCommand()
        iCount = SetValue.GetLength(0)
        sqlcmd.Connection = con
        sqlcmd.CommandText = "select * from " & TableName
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(dTbl)
        If iCount <> dTbl.Columns.Count Then
            UpdateRecord = "Invalid Column"
            ' On a count mismatch the shared connection is closed. ConnectToDatabase must run
            ' again before the next database call.
            ConnectionOnOff("off")
            Exit Function
        Else
            Data = "update " & TableName & " set "
            For i As Integer = 0 To dTbl.Columns.Count - 1
                ' Example: for columns id, name, age and values "-", "Ann", "30", the statement
                ' becomes update T set `name` = ?,`age` = ?, with two parameters in that order.
                If SetValue(i) <> "-" Then
                    ColumnName = dTbl.Columns(i).ColumnName.ToString
                    ColDataType = dTbl.Columns(i).DataType.Name.ToString
                    ColDataType = LCase(ColDataType)
                    If ColDataType = "string" Or ColDataType = "datetime" Or ColDataType = "timespan" Then
                        ' Column names are wrapped in backquotes so names with spaces or reserved
                        ' words still parse.
                        Data = Data & "`" & ColumnName & "` = ?,"
                        updCmd.Parameters.AddWithValue("?", SetValue(i))
                    ElseIf ColDataType = "int32" Then
                        Data = Data & "`" & ColumnName & "` = ?,"
                        updCmd.Parameters.AddWithValue("?", SetValue(i))
                    ElseIf ColDataType = "decimal" Then
                        Data = Data & "`" & ColumnName & "` = ?,"
                        updCmd.Parameters.AddWithValue("?", SetValue(i))
                    ElseIf ColDataType = "double" Then
                        Data = Data & "`" & ColumnName & "` = ?,"
                        updCmd.Parameters.AddWithValue("?", SetValue(i))
                    ElseIf Mid(ColDataType, 1, 4) = "byte" Then
                        Data = Data & "`" & ColumnName & "` = ?,"
                        updCmd.Parameters.AddWithValue("?", SetValue(i))
                    Else
                        Data = Data & "`" & ColumnName & "` = ?,"
                        updCmd.Parameters.AddWithValue("?", SetValue(i))
                    End If

                End If
            Next i
            Try
                ' Drops the final comma. If every value is "-", no assignment was added, the
                ' command fails, and the catch returns "Invalid".
                Data = Mid(Data, 1, Len(Data) - 1)
                If WhereCondition <> "-" Then Data = Data & " Where " & WhereCondition
                updCmd.Connection = con
                updCmd.CommandText = Data
                updCmd.ExecuteNonQuery()

            Catch ex As Exception
                UpdateRecord = "Invalid"
                Exit Function
            End Try
            UpdateRecord = "Success"
        End If
    End Function
    ''' <summary>
    ''' A Condition of exactly "No" deletes every row in the table. Any other text is used as the
    ''' WHERE clause. The result is "Success" or, when the command throws, "Invalid".
    ''' </summary>
    Public Function DeleteRec(ByVal TableName As String, ByVal Condition As String) As String
        Dim Str As String
        If Condition = "No" Then
            Str = "delete from " & TableName
        Else
            Str = "delete from " & TableName & " Where " & Condition
        End If
        Try
            sqlcmd.Connection = con
            sqlcmd.CommandText = Str
            sqlcmd.ExecuteNonQuery()
        Catch ex As Exception
            DeleteRec = "Invalid"
            Exit Function
        End Try
        DeleteRec = "Success"
    End Function

    ''' <summary>
    ''' Builds a select from four switches. ViewFieldList "All" or "all" selects every column, and
    ''' Condition or OrderBy "No" or "no" omits that clause. Other spellings are used literally as
    ''' SQL.
    ''' </summary>
    Public Function SearchRecord(ByVal RecordSet As DataTable, ByVal TableName As String, ByVal ViewFieldList As String, ByVal Condition As String, ByVal OrderBy As String) As Integer
        Dim str As String
        If ViewFieldList = "All" Or ViewFieldList = "all" Then
            If Condition = "No" Or Condition = "no" Then
                If OrderBy = "No" Or OrderBy = "no" Then
                    str = "select * from " & TableName
                Else
                    str = "select * from " & TableName & " order by " & OrderBy
                End If
            Else
                If OrderBy = "No" Or OrderBy = "no" Then
                    str = "select * from " & TableName & " Where " & Condition
                Else
                    str = "select * from " & TableName & " Where " & Condition & " order by " & OrderBy
                End If
            End If
        Else
            If Condition = "No" Or Condition = "no" Then
                If OrderBy = "No" Or OrderBy = "no" Then
                    str = "select " & ViewFieldList & " from " & TableName
                Else
                    str = "select " & ViewFieldList & " from " & TableName & " order by " & OrderBy
                End If
            Else
                If OrderBy = "No" Or OrderBy = "no" Then
                    str = "select " & ViewFieldList & " from " & TableName & " Where " & Condition
                Else
                    str = "select " & ViewFieldList & " from " & TableName & " Where " & Condition & " order by " & OrderBy
                End If
            End If
        End If
        sqlcmd.Connection = con
        sqlcmd.CommandText = str
        DataAdp.SelectCommand = sqlcmd
        ' Fill adds rows to the caller's table without clearing it, so the returned count also
        ' includes any rows that were already there.
        DataAdp.Fill(RecordSet)
        SearchRecord = RecordSet.Rows.Count
    End Function
    ''' <summary>
    ''' Uses the same switch values as SearchRecord, without ordering options. The text always ends
    ''' with order by rand() limit 1, and the method returns the row count of the filled table.
    ''' </summary>
    Public Function SearchRandomRecord(ByVal RecordSet As DataTable, ByVal TableName As String, ByVal ViewFieldList As String, ByVal Condition As String) As Integer
        Dim str As String
        If ViewFieldList = "All" Or ViewFieldList = "all" Then
            If Condition = "No" Or Condition = "no" Then
                str = "select * from " & TableName & " order by rand() limit 1"
            Else
                str = "select * from " & TableName & " where " & Condition & " order by rand() limit 1"
            End If
        Else
            If Condition = "No" Or Condition = "no" Then
                str = "select " & ViewFieldList & " from " & TableName & " order by rand() limit 1"
            Else
                str = "select " & ViewFieldList & " from " & TableName & " where " & Condition & " order by rand() limit 1"
            End If
        End If
        sqlcmd.Connection = con
        sqlcmd.CommandText = str
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(RecordSet)
        SearchRandomRecord = RecordSet.Rows.Count
    End Function
    ''' <summary>
    ''' Works like SearchRecord with a GROUP BY clause that is always included. OrderBy is compared
    ''' through ToLower, so "NO" also skips ordering, while Condition accepts only "No" or "no".
    ''' </summary>
    Public Function SearchGroupedRecord(ByVal RecordSet As DataTable, ByVal TableName As String, ByVal ViewFieldList As String, ByVal Condition As String, ByVal GroupBy As String, ByVal OrderBy As String) As Integer
        Dim str As String
        If ViewFieldList = "All" Or ViewFieldList = "all" Then
            If Condition = "No" Or Condition = "no" Then
                If OrderBy.ToLower = "no" Then
                    str = "select * from " & TableName & " group by " & GroupBy
                Else
                    str = "select * from " & TableName & " group by " & GroupBy & " order by " & OrderBy
                End If
            Else
                If OrderBy.ToLower = "no" Then
                    str = "select * from " & TableName & " where " & Condition & " group by " & GroupBy
                Else
                    str = "select * from " & TableName & " where " & Condition & " group by " & GroupBy & " order by " & OrderBy
                End If

            End If
        Else
            If Condition = "No" Or Condition = "no" Then
                If OrderBy.ToLower = "no" Then
                    str = "select " & ViewFieldList & " from " & TableName & " group by " & GroupBy
                Else
                    str = "select " & ViewFieldList & " from " & TableName & " group by " & GroupBy & " order by " & OrderBy
                End If
            Else
                If OrderBy.ToLower = "no" Then
                    str = "select " & ViewFieldList & " from " & TableName & " where " & Condition & " group by " & GroupBy
                Else
                    str = "select " & ViewFieldList & " from " & TableName & " where " & Condition & " group by " & GroupBy & " order by " & OrderBy
                End If

            End If
        End If
        sqlcmd.Connection = con
        sqlcmd.CommandText = str
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(RecordSet)
        SearchGroupedRecord = RecordSet.Rows.Count
    End Function
    ''' <summary>
    ''' Works like SearchRecord and then appends the two integers as written. For example,
    ''' Lowerlimit 10 and Uperlimit 20 give " LIMIT 10 , 20".
    ''' </summary>
    Public Function SearchLimitedRecord(ByVal RecordSet As DataTable, ByVal TableName As String, ByVal ViewFieldList As String, ByVal Condition As String, ByVal OrderBy As String, ByVal Lowerlimit As Integer, ByVal Uperlimit As Integer) As Integer
        Dim str As String
        If ViewFieldList = "All" Or ViewFieldList = "all" Then
            If Condition = "No" Or Condition = "no" Then
                If OrderBy = "No" Or OrderBy = "no" Then
                    str = "select * from " & TableName & " LIMIT " & Lowerlimit & " , " & Uperlimit
                Else
                    str = "select * from " & TableName & " order by " & OrderBy & " LIMIT " & Lowerlimit & " , " & Uperlimit
                End If
            Else
                If OrderBy = "No" Or OrderBy = "no" Then
                    str = "select * from " & TableName & " Where " & Condition & " LIMIT " & Lowerlimit & " , " & Uperlimit
                Else
                    str = "select * from " & TableName & " Where " & Condition & " order by " & OrderBy & " LIMIT " & Lowerlimit & " , " & Uperlimit
                End If
            End If
        Else
            If Condition = "No" Or Condition = "no" Then
                If OrderBy = "No" Or OrderBy = "no" Then
                    str = "select " & ViewFieldList & " from " & TableName & " LIMIT " & Lowerlimit & " , " & Uperlimit
                Else
                    str = "select " & ViewFieldList & " from " & TableName & " order by " & OrderBy & " LIMIT " & Lowerlimit & " , " & Uperlimit
                End If
            Else
                If OrderBy = "No" Or OrderBy = "no" Then
                    str = "select " & ViewFieldList & " from " & TableName & " Where " & Condition & " LIMIT " & Lowerlimit & " , " & Uperlimit
                Else
                    str = "select " & ViewFieldList & " from " & TableName & " Where " & Condition & " order by " & OrderBy & " LIMIT " & Lowerlimit & " , " & Uperlimit
                End If
            End If
        End If
        sqlcmd.Connection = con
        sqlcmd.CommandText = str
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(RecordSet)
        SearchLimitedRecord = RecordSet.Rows.Count
    End Function
    ''' <summary>
    ''' Selects the distinct values of one field. Here OrderBy is skipped only for exactly "No",
    ''' while an empty condition, "No" or "no" all skip the WHERE clause.
    ''' </summary>
    Public Function SearchDistRecord(ByVal RecordSet As DataTable, ByVal TableName As String, ByVal DistField As String, ByVal condition As String, ByVal OrderBy As String) As Integer
        Dim str As String
        If OrderBy = "No" Then
            If condition = "No" Or condition = "no" Or condition = "" Then
                str = "select distinct(" & DistField & ") from " & TableName
            Else
                str = "select distinct(" & DistField & ") from " & TableName & " where " & condition
            End If
        Else
            If condition = "No" Or condition = "no" Or condition = "" Then
                str = "select distinct(" & DistField & ") from " & TableName & " order by " & OrderBy
            Else
                str = "select distinct(" & DistField & ") from " & TableName & " where " & condition & " order by " & OrderBy
            End If
        End If
        sqlcmd.Connection = con
        sqlcmd.CommandText = str
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(RecordSet)
        SearchDistRecord = RecordSet.Rows.Count
    End Function
    ''' <summary>
    ''' Runs the caller's complete statement unchanged and returns the row count of the filled
    ''' table.
    ''' </summary>
    Public Function SearchQry(ByVal RecordSet As DataTable, ByVal qry As String) As Integer
        Dim str As String

        str = qry
        sqlcmd.Connection = con
        sqlcmd.CommandText = str
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(RecordSet)
        SearchQry = RecordSet.Rows.Count

    End Function
    ''' <summary>
    ''' Looks up the row whose id column equals RecordId and joins its values with ", ", including a
    ''' trailing separator. For example, a row (5, Ann) gives "5, Ann, ", and no match gives "".
    ''' </summary>
    Public Function getRecord(ByVal RecordId As String, ByVal TableName As String) As String
        Dim lstr As String, dTbl1 As New DataTable, rcnt As Integer
        lstr = ""
        Dim recCmd As New OleDbCommand("select * from " & TableName & " Where id=?", con)
        recCmd.Parameters.AddWithValue("?", RecordId)
        Dim recAdp As New OleDbDataAdapter(recCmd)
        recAdp.Fill(dTbl1)

        If dTbl1.Rows.Count > 0 Then
            For i As Integer = 0 To dTbl1.Columns.Count - 1
                lstr = lstr & dTbl1.Rows(0).Item(i).ToString() & ", "
            Next
        End If
        getRecord = lstr
    End Function
    Public Sub setgridHeader(ByVal gnm As DataGridView, ByVal ParamArray HeaderString() As String)
        Dim hSize As Double = 0
        ' The space left after the row header is split equally across all columns. For example,
        ' Width 500, RowHeadersWidth 40 and 4 columns give 115 each. HeaderString may be shorter
        ' than the column list, but not longer.
        hSize = (gnm.Width - gnm.RowHeadersWidth) / gnm.Columns.Count
        For i As Integer = 0 To HeaderString.Count - 1
            gnm.Columns(i).HeaderText = HeaderString(i)


            ' Assigning the Double to the integer Width rounds the value.
            gnm.Columns(i).Width = hSize
        Next
    End Sub
    ''' <summary>
    ''' Checks the user_permission table for this page and user. Single quotes in every value are
    ''' doubled before being placed into the SQL text, so they cannot end the string literal early.
    ''' </summary>
    Public Function CheckUserPermission(ByVal PageName As String, ByVal EventName As String, ByVal UserId As String) As Boolean
        Dim dtbl As New DataTable
        If EventName = "" Then
            SearchRecord(dtbl, "user_permission", "st", "pagenm='" & Replace(PageName, "'", "''") & "' and uid='" & Replace(UserId, "'", "''") & "'", "No")
        Else
            SearchRecord(dtbl, "user_permission", "st", "pagenm='" & Replace(PageName, "'", "''") & "' and eventnm='" & Replace(EventName, "'", "''") & "' and uid='" & Replace(UserId, "'", "''") & "'", "No")
        End If
        ' With no event name, any matching row grants access. With an event name, the first row's
        ' st value must read "1".
        If EventName = "" Then
            If dtbl.Rows.Count > 0 Then
                CheckUserPermission = True
                Exit Function
            Else
                CheckUserPermission = False
                Exit Function
            End If
        Else
            If dtbl.Rows.Count > 0 AndAlso dtbl.Rows(0)(0).ToString = "1" Then
                CheckUserPermission = True
                Exit Function
            Else
                CheckUserPermission = False
                Exit Function
            End If
        End If

    End Function
    ''' <summary>
    ''' Key-code filter. Codes 48 to 57 (the digit characters) and 8 (backspace) come back unchanged
    ''' as text, and any other code comes back as "0". For example, 53 gives "53" and 65 gives "0".
    ''' </summary>
    Public Function Num(ByVal a As Integer) As String
        If ((a >= 48 And a <= 57) Or a = 8) Then
            Num = a
        Else
            Num = 0
        End If
        Return Num
    End Function
    Public Sub enter_tab(ByVal a As Integer)
        ' Key code 13 is Enter. SendKeys sends a Tab to the active window, so focus moves to the
        ' next control.
        If a = 13 Then SendKeys.Send(vbTab)

    End Sub
    ''' <summary>
    ''' The reverse of Num: digit codes 48 to 57 become "0", and every other code is returned as
    ''' text.
    ''' </summary>
    Public Function alpha(ByVal a As Integer) As String
        If (a >= 48 And a <= 57) Then
            alpha = 0
        Else
            alpha = a
        End If
    End Function
    ''' <summary>
    ''' Like Num, but also lets through 46, the period, so a decimal point can be typed. The
    ''' function has no declared return type, so it returns Object.
    ''' </summary>
    Public Function numdec(ByVal a As Integer)
        If ((a >= 48 And a <= 57) Or a = 8 Or a = 46) Then
            numdec = a
        Else
            Return 0
        End If
        Return numdec
    End Function
    ''' <summary>
    ''' Parses Dt with the current culture, converts it to India Standard Time and formats it with
    ''' DtFormat. A parse failure or unknown zone returns "0000/00/00". An unspecified-kind parse
    ''' result is treated as local time for the conversion.
    ''' </summary>
    Public Function ChangeDateFormat(ByVal Dt As String, ByVal DtFormat As String) As String
        Try
            ChangeDateFormat = TimeZoneInfo.ConvertTime(DateTime.Parse(Dt), TimeZoneInfo.FindSystemTimeZoneById("India Standard Time")).ToString(DtFormat)
        Catch ex As Exception
            Return "0000/00/00"
        End Try
    End Function
    ''' <summary>
    ''' Loads all of user_mst into a new DataSet. Filling a DataSet this way creates its table under
    ''' the default name "Table".
    ''' </summary>
    Public Function fillGrid() As DataSet
        Dim str As String
        Dim ds As New DataSet
        str = "select * from user_mst"
        sqlcmd.Connection = con
        sqlcmd.CommandText = str
        DataAdp.SelectCommand = sqlcmd
        DataAdp.Fill(ds)
        Return ds
    End Function
    ''' <summary>
    ''' Scans left to right and restarts the collected text at each period, so only the part from
    ''' the last period on remains, dot included. For example, "a.b.txt" gives ".txt", and a name
    ''' with no period gives "".
    ''' </summary>
    Public Function getFileextension(ByVal FileName As String) As String
        Dim bContinue As Boolean, FileExtension As String
        Dim sChar As String, iLen As Integer, X As Integer
        FileExtension = ""
        bContinue = False
        iLen = FileName.Length
        For X = 1 To iLen
            sChar = Mid(FileName, X, 1)
            If sChar = "." Then FileExtension = ""
            FileExtension = FileExtension & sChar
        Next
        If InStr(FileName, ".") = 0 Then FileExtension = ""
        Return FileExtension
    End Function
    Public Function ByteArrayToString(ByVal str As Byte()) As String
        Dim byArray As Byte() = str
        Dim utf8 As New UTF8Encoding
        ' Decodes the bytes as UTF-8.
        ByteArrayToString = utf8.GetString(byArray)
    End Function
    ''' <summary>
    ''' Returns the pagenm value of the first row whose ano equals stid, or "" when no row matches.
    ''' The integer is joined into the SQL text directly.
    ''' </summary>
    Public Function getstaticpagemetadata(ByVal stid As Integer, ByVal TableName As String) As String
        Dim ds As New DataTable
        SearchRecord(ds, TableName, "pagenm", "ano=" & stid & "", "No")
        If ds.Rows.Count > 0 Then
            Return ds.Rows(0)(0).ToString
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Adds to RecordSet the rows of TableName whose page_name equals pagename, using a bound
    ''' parameter.
    ''' </summary>
    Public Function getmetainfo(ByVal RecordSet As DataTable, ByVal pagename As String, ByVal TableName As String)
        Dim metaCmd As New OleDbCommand("select * from " & TableName & " Where page_name=?", con)
        metaCmd.Parameters.AddWithValue("?", pagename)
        Dim metaAdp As New OleDbDataAdapter(metaCmd)
        metaAdp.Fill(RecordSet)
    End Function
    ''' <summary>
    ''' Same switch rule as DeleteRec: exactly "No" means no WHERE clause. GroupBy is always
    ''' appended, and the result is "Success" or "Invalid".
    ''' </summary>
    Public Function DeleteGroupRec(ByVal TableName As String, ByVal Condition As String, ByVal GroupBy As String) As String
        Dim Str As String
        If Condition = "No" Then
            Str = "delete from " & TableName & " group by " & GroupBy
        Else
            Str = "delete from " & TableName & " Where " & Condition & " group by " & GroupBy
        End If
        Try
            sqlcmd.Connection = con
            sqlcmd.CommandText = Str
            sqlcmd.ExecuteNonQuery()
        Catch ex As Exception
            DeleteGroupRec = "Invalid"
            Exit Function
        End Try
        DeleteGroupRec = "Success"
    End Function
    ''' <summary>
    ''' Each entry is one more than a multiple of three, so 10 ^ (entry - 1) gives the scale
    ''' divisors. Index 0 gives 10^3 for thousands, index 1 gives 10^6, and index 8 gives 10^27.
    ''' </summary>
    Private Shared numbersDigits As Integer() = New Integer() {4, 7, 10, 13, 16, 19, 22, 25, 28}
    ''' <summary>
    ''' Spells an amount in English words. The whole part is followed by majorCurrency and the
    ''' hundredths by minorCurrency, joined with " &amp; ". When useAmpersands is set, "&amp;" is
    ''' placed after any Hundred that ends a group. Either part is left out when it is zero, and
    ''' zero overall gives an empty string.
    ''' </summary>
    Public Function convertToWords(ByVal newAmount As Decimal, ByVal majorCurrency As String, ByVal minorCurrency As String, Optional ByVal useAmpersands As Boolean = True) As String
        Dim billions As Integer = 0, hundredMillions As Integer = 0, tensMillions As Integer = 0, millions As Integer = 0, thousands As Integer = 0, hundreds As Integer = 0, tens As Integer = 0, amount As Integer = 0
        Dim octillions As Integer, septillions As Integer, sextillions As Integer, quintillions As Integer, quadrillions As Integer, trillions As Integer
        Dim strAmount As String = String.Empty, newAmount1 As Decimal, newAmount2 As Decimal

        strAmount = ""
        ' Int keeps the whole part, and the fraction is scaled to hundredths and truncated. For
        ' example, 12.345 gives 12 and 34, and 0.5 gives 50.
        newAmount1 = Int(newAmount)
        newAmount2 = Int((newAmount - newAmount1) * 100)

        newAmount = newAmount1
        'OCTILLIONS
        octillions = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(8) - 1))))
        ' Each step divides by its scale, keeps the quotient (0 to 999 below the top scale), and
        ' subtracts that share. What is left passes to the next smaller scale.
        newAmount -= octillions * CDec(10 ^ (numbersDigits(8) - 1))
        getNumbersAsString(octillions, strAmount, "Octillion")
        'SEPTILLIONS
        septillions = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(7) - 1))))
        newAmount -= septillions * CDec(10 ^ (numbersDigits(7) - 1))
        getNumbersAsString(septillions, strAmount, "Septillion")
        'SEXTILLION
        sextillions = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(6) - 1))))
        newAmount -= sextillions * CDec(10 ^ (numbersDigits(6) - 1))
        getNumbersAsString(sextillions, strAmount, "Sextillion")
        'QUINTILLIONS
        quintillions = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(5) - 1))))
        newAmount -= quintillions * CDec(10 ^ (numbersDigits(5) - 1))
        getNumbersAsString(quintillions, strAmount, "Quintillion")
        'QUADRILLIONS
        quadrillions = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(4) - 1))))
        newAmount -= quadrillions * CDec(10 ^ (numbersDigits(4) - 1))
        getNumbersAsString(quadrillions, strAmount, "Quadrillion")
        'TRILLIONS
        trillions = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(3) - 1))))
        newAmount -= trillions * CDec(10 ^ (numbersDigits(3) - 1))
        getNumbersAsString(trillions, strAmount, "Trillion")
        'BILLIONS
        billions = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(2) - 1))))
        newAmount -= billions * CDec(10 ^ (numbersDigits(2) - 1))
        getNumbersAsString(billions, strAmount, "Billion")
        'MILLIONS
        hundredMillions = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(1) - 1))))
        newAmount -= hundredMillions * CDec(10 ^ (numbersDigits(1) - 1))
        getNumbersAsString(hundredMillions, strAmount, "Million")
        'THOUSANDS
        thousands = Convert.ToInt32(Int(newAmount / CDec(10 ^ (numbersDigits(0) - 1))))
        newAmount -= thousands * CDec(10 ^ (numbersDigits(0) - 1))
        getNumbersAsString(thousands, strAmount, "Thousand")
        ' What remains after thousands is the last group, below 1000, and it gets no scale word.
        getNumbersAsString(newAmount, strAmount, "")
        Dim strAmount1 As String = ""
        ' Cents are spelled into a separate string, so they can be placed after the major
        ' currency.
        getNumbersAsString(newAmount2, strAmount1, "")
        If useAmpersands Then
            ' A "#" end marker is added so the regex can tell a Hundred at the very end from one
            ' followed by more words.
            strAmount = strAmount.Trim() & "#"
            ' "Hundred &" is inserted unless Hundred is followed by the end marker, a scale word
            ' ending in "illion", or "Thousand". For example, "One Thousand One Hundred Five"
            ' becomes "One Thousand One Hundred & Five", while "Two Hundred" stays unchanged.
            strAmount = Regex.Replace(strAmount, "Hundred(?!\#|\s[A-Za-z]+?illion|\sThousand)", "Hundred &")
            strAmount = Regex.Replace(strAmount, "#", "")
        End If
        If strAmount.Trim() <> "" And strAmount1.Trim() <> "" Then
            Return strAmount.Trim() & " " & majorCurrency & " & " & strAmount1.Trim & " " & minorCurrency
        ElseIf (strAmount.Trim() = "" And strAmount1.Trim() <> "") Then
            Return strAmount1.Trim & " " & minorCurrency
        ElseIf (strAmount.Trim() <> "" And strAmount1.Trim() = "") Then
            Return strAmount.Trim & " " & majorCurrency
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Appends the words for one group of 0 to 999 to strAmount, followed by numberName when the
    ''' group is not zero. The accumulated text is compared before and after to decide whether to
    ''' add the scale word.
    ''' </summary>
    Private Sub getNumbersAsString(ByVal amount As Integer, ByRef strAmount As String, ByVal numberName As String)
        Dim hundreds As Integer = 0, tens As Integer = 0, units As Integer = 0
        ' Splits the group into digits. For example, 105 gives hundreds 1, tens 0 and units 5.
        hundreds = amount \ 100
        tens = (amount - (hundreds * 100)) \ 10
        units = amount - ((hundreds * 100) + (tens * 10))
        Dim strAmountTmp As String = strAmount

        Select Case hundreds
            Case 1
                strAmount &= "One Hundred"
            Case 2
                strAmount &= "Two Hundred"
            Case 3
                strAmount &= "Three Hundred"
            Case 4
                strAmount &= "Four Hundred"
            Case 5
                strAmount &= "Five Hundred"
            Case 6
                strAmount &= "Six Hundred"
            Case 7
                strAmount &= "Seven Hundred"
            Case 8
                strAmount &= "Eight Hundred"
            Case 9
                strAmount &= "Nine Hundred"
        End Select

        ' Adds a separator whenever anything is already present, whether from this group's
        ' hundreds or from an earlier group.
        If strAmount <> "" Then
            strAmount = strAmount & " "
        End If

        Select Case tens
            Case 1
                Select Case units
                    Case 0
                        strAmount &= "Ten"
                    Case 1
                        strAmount &= "Eleven"
                    Case 2
                        strAmount &= "Twelve"
                    Case 3
                        strAmount &= "Thirteen"
                    Case 4
                        strAmount &= "Fourteen"
                    Case 5
                        strAmount &= "Fifteen"
                    Case 6
                        strAmount &= "Sixteen"
                    Case 7
                        strAmount &= "Seventeen"
                    Case 8
                        strAmount &= "Eighteen"
                    Case 9
                        strAmount &= "Nineteen"
                End Select
            Case 2
                strAmount &= "Twenty"
            Case 3
                strAmount &= "Thirty"
            Case 4
                strAmount &= "Forty"
            Case 5
                strAmount &= "Fifty"
            Case 6
                strAmount &= "Sixty"
            Case 7
                strAmount &= "Seventy"
            Case 8
                strAmount &= "Eighty"
            Case 9
                strAmount &= "Ninety"
        End Select

        strAmount &= " "

        ' Removes the double spaces left when a digit adds no word, such as a zero tens digit.
        strAmount = strAmount.Replace("  ", " ")

        ' Ten to nineteen are single words that already used the units digit, so the scale word is
        ' added now and the units step is skipped. Such a group is never zero.
        If tens = 1 Then
            strAmount &= numberName & " "
            strAmount = strAmount.Replace("  ", " ")
            Return
        End If

        Select Case units
            Case 1
                strAmount &= "One"
            Case 2
                strAmount &= "Two"
            Case 3
                strAmount &= "Three"
            Case 4
                strAmount &= "Four"
            Case 5
                strAmount &= "Five"
            Case 6
                strAmount &= "Six"
            Case 7
                strAmount &= "Seven"
            Case 8
                strAmount &= "Eight"
            Case 9
                strAmount &= "Nine"
        End Select

        ' The scale word is added only if this group added a word. For example, a zero thousands
        ' group leaves the text unchanged, so no "Thousand" appears.
        If strAmountTmp.Trim() <> strAmount.Trim() Then
            strAmount &= " "
            strAmount &= numberName & " "
            strAmount = strAmount.Replace("  ", " ")
        End If

    End Sub
    ''' <summary>
    ''' Filters a grid by text. Every row is first reset to height 20, then each row with no cell
    ''' containing keyword, ignoring case, is shrunk to its minimum height. An empty keyword matches
    ''' every row, because InStr finds an empty string at position 1.
    ''' </summary>
    Public Function SearchKeyword(ByRef dg1 As DataGridView, ByVal keyword As String)
        Dim i As Integer, j As Integer, col As String, match As Boolean = False

        For i = 0 To dg1.RowCount - 1
            dg1.Rows(i).Height = 20
        Next

        For i = 0 To dg1.RowCount - 1
            For j = 0 To dg1.ColumnCount - 1
                col = Convert.ToString(dg1.Item(j, i).Value).ToLower
                If InStr(col, LCase(keyword)) > 0 Then
                    match = True
                    Exit For
                End If
            Next
            If Not match Then
                dg1.Rows(i).Height = dg1.Rows(i).MinimumHeight
            Else
                ' The flag is reset so the next row starts unmatched.
                match = False
            End If
        Next

    End Function
    ''' <summary>
    ''' Counts the occurrences of ch in value by comparing each character.
    ''' </summary>
    Public Function CountCharacter(ByVal value As String, ByVal ch As Char) As Integer
        Dim cnt As Integer = 0
        For Each c As Char In value
            If c = ch Then cnt += 1
        Next
        Return cnt
    End Function
    Public Function closeAll(ByVal frm As Form, ByVal gp As GroupBox)
        ' Errors while closing are skipped, so one child that fails to close does not stop the
        ' rest. The group box is shown afterwards in either case.
        On Error Resume Next
        For Each c As Form In frm.MdiChildren
            c.Close()
        Next
        gp.Visible = True
    End Function
    ''' <summary>
    ''' Sends an HTML e-mail using the first row of email_mst. Column 0 is the sender address and
    ''' login name, column 1 the password, and column 2 the SMTP host. The result is "" when no row
    ''' exists, a success message when the mail is sent, or the exception text on any failure.
    ''' </summary>
    Public Function send_mail(ByVal msgto As String, ByVal msgsub As String, ByVal msgbody As String, ByVal ParamArray attachFile As String()) As String
        Try
            Dim dt As New DataTable
            SearchRecord(dt, "email_mst", "All", "No", "No")
            If dt.Rows.Count <= 0 Then Return ""
            ' The port is fixed at 587, and SSL is turned on below before sending.
            Using smtp As New System.Net.Mail.SmtpClient(dt.Rows(0)(2).ToString, 587)
                Dim addrFrom As New System.Net.Mail.MailAddress(dt.Rows(0)(0).ToString())
                Dim addrTo As New System.Net.Mail.MailAddress(msgto)
                Using msg As New System.Net.Mail.MailMessage
                    msg.From = addrFrom
                    msg.To.Add(addrTo)
                    msg.Subject = msgsub
                    msg.Body = msgbody
                    For Each f In attachFile
                        ' An entry of "-" stands for no attachment and is skipped. Every other
                        ' entry is opened as a file path.
                        If f <> "-" Then
                            Dim attachFileName As New System.Net.Mail.Attachment(f)
                            msg.Attachments.Add(attachFileName)
                        End If
                    Next
                    msg.IsBodyHtml = True
                    smtp.EnableSsl = True
                    smtp.Credentials = New System.Net.NetworkCredential(dt.Rows(0)(0).ToString(), dt.Rows(0)(1).ToString())
                    smtp.Send(msg)
                    Return "Email sent successfully."
                End Using
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function


End Class
