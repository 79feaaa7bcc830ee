' Stand-in for DAO (Data Access Objects, the COM library over the Jet engine), which cannot be had
' here. Medic_ins.mdb is an SQLite file, and the work is handed to SQLite through Mono.Data.Sqlite.
' Only the members the program calls are here. The Jet SQL in the program's strings is translated
' before SQLite runs it (Translate below).
Imports System.Globalization
Imports System.Linq
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DAO

    Public Enum RecordsetTypeEnum
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
    End Enum

    Public Enum UpdateTypeEnum
        dbUpdateRegular = 1
    End Enum

    Public Class DBEngine
        Private ReadOnly _workspaces As New Workspaces(Me)
        Friend ReadOnly Databases As New List(Of Database)

        Public ReadOnly Property Workspaces As Workspaces
            Get
                Return _workspaces
            End Get
        End Property

        ''' <summary>Opens an existing database file; a missing file is an error, as it is for Jet.</summary>
        Public Function OpenDatabase(ByVal path As String) As Database
            path = path.Replace("\"c, "/"c)
            If Not IO.File.Exists(path) Then
                Throw New IO.FileNotFoundException("'" & path & "' が見つかりません。", path)
            End If
            Dim db As New Database(Me, path)
            Databases.Add(db)
            If _workspaces.Item(0).InTransaction Then db.Run("BEGIN")
            Return db
        End Function
    End Class

    Public Class DBEngineClass
        Inherits DBEngine
    End Class

    Public Class Workspaces
        Private ReadOnly _default As Workspace

        Friend Sub New(ByVal engine As DBEngine)
            _default = New Workspace(engine)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Workspace
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return _default
            End Get
        End Property
    End Class

    ''' <summary>The default workspace: its transaction covers every database opened through the engine.</summary>
    Public Class Workspace
        Private ReadOnly _engine As DBEngine
        Friend InTransaction As Boolean

        Friend Sub New(ByVal engine As DBEngine)
            _engine = engine
        End Sub

        Public Sub BeginTrans()
            ' Jet lets transactions nest several levels deep, but this stub refuses a second
            ' BeginTrans before the first one ends.
            If InTransaction Then Throw New InvalidOperationException("トランザクションは既に開始されています。")
            For Each db In _engine.Databases
                db.Run("BEGIN")
            Next
            InTransaction = True
        End Sub

        Public Sub CommitTrans(Optional ByVal options As Integer = 0)
            EndTrans("COMMIT")
        End Sub

        Public Sub Rollback()
            EndTrans("ROLLBACK")
        End Sub

        Private Sub EndTrans(ByVal sql As String)
            ' DAO raises an error for CommitTrans or Rollback when no transaction was begun; here
            ' the call just does nothing.
            If Not InTransaction Then Return
            InTransaction = False
            For Each db In _engine.Databases
                db.Run(sql)
            Next
        End Sub

        ''' <summary>The default workspace stays usable after Close, as in DAO.</summary>
        Public Sub Close()
            Rollback()
        End Sub
    End Class

    Public Class Database
        Private ReadOnly _engine As DBEngine
        Private _conn As SqliteConnection

        Friend Sub New(ByVal engine As DBEngine, ByVal path As String)
            _engine = engine
            _conn = New SqliteConnection("Data Source=" & path & ";Version=3;")
            _conn.Open()
        End Sub

        Public Function OpenRecordset(ByVal source As String, Optional ByVal type As RecordsetTypeEnum = RecordsetTypeEnum.dbOpenDynaset) As Recordset
            If Not source.Trim().Contains(" ") Then source = "SELECT * FROM " & source.Trim()
            Return OpenRecordset(source, type, Nothing)
        End Function

        Friend Function OpenRecordset(ByVal sql As String, ByVal type As RecordsetTypeEnum, ByVal params As Parameters) As Recordset
            sql = Translate(sql)
            ' A dynaset over one table writes through; its rows are found again by rowid.
            Dim table As String = Nothing
            Dim m = Regex.Match(sql, "^\s*select\s+(.+?)\s+from\s+([^\s,()]+)(\s+(where|order)\b.*)?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            ' Only a dynaset over a single table without a join gets a table name, so Update on
            ' any other recordset throws here, while Jet can update many dynasets built on joins.
            If type = RecordsetTypeEnum.dbOpenDynaset AndAlso m.Success AndAlso Not Regex.IsMatch(sql, "\bjoin\b", RegexOptions.IgnoreCase) Then
                table = m.Groups(2).Value
                sql = sql.Substring(0, m.Groups(1).Index) & table & ".rowid AS __rowid__, " & sql.Substring(m.Groups(1).Index)
            End If
            ' Every row is read into memory when the recordset opens, so it never shows later
            ' changes by others to its records, as a DAO dynaset would.
            Dim rs As New Recordset(Me, table)
            Using cmd = Command(sql, params), reader = cmd.ExecuteReader()
                Dim first As Integer = If(table Is Nothing, 0, 1)
                For i = first To reader.FieldCount - 1
                    rs.Names.Add(reader.GetName(i))
                    rs.Kinds.Add(reader.GetDataTypeName(i))
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1 - first) As Object
                    For i = first To reader.FieldCount - 1
                        row(i - first) = FromStore(reader, i, rs.Kinds(i - first))
                    Next
                    rs.Rows.Add(row)
                    rs.RowIds.Add(If(table Is Nothing, 0L, reader.GetInt64(0)))
                End While
            End Using
            Return rs
        End Function

        Public Sub Execute(ByVal sql As String)
            Execute(sql, Nothing)
        End Sub

        Friend Sub Execute(ByVal sql As String, ByVal params As Parameters)
            Using cmd = Command(Translate(sql), params)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' The name is ignored: DAO saves a QueryDef created with a name into the database, while
        ''' here it lives only in memory.
        ''' </summary>
        Public Function CreateQueryDef(ByVal name As String, ByVal sql As String) As QueryDef
            Return New QueryDef(Me, sql)
        End Function

        Public Sub Close()
            If _conn Is Nothing Then Return
            _conn.Close()
            _conn = Nothing
            _engine.Databases.Remove(Me)
        End Sub

        Friend Sub Run(ByVal sql As String)
            Using cmd = Command(sql, Nothing)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function Command(ByVal sql As String, ByVal params As Parameters) As SqliteCommand
            Dim cmd = _conn.CreateCommand()
            If params IsNot Nothing Then
                For Each p In params.Items
                    sql = Regex.Replace(sql, "\[" & p.Name & "\]", "@" & p.Name, RegexOptions.IgnoreCase)
                    cmd.Parameters.AddWithValue("@" & p.Name, ToStore(p.Value, If(TypeOf p.Value Is Date, "DATETIME", "")))
                Next
            End If
            cmd.CommandText = sql
            Return cmd
        End Function

        Friend Shared Function FromStore(ByVal reader As SqliteDataReader, ByVal i As Integer, ByVal kind As String) As Object
            ' Dates are read as their stored text: the provider's own date parsing knows only ISO dates.
            If reader.IsDBNull(i) Then Return DBNull.Value
            If IsDate(kind) Then Return FromStore(reader.GetString(i), kind)
            Return FromStore(reader.GetValue(i), kind)
        End Function

        ''' <summary>A stored value as the program reads it: dates as Date, whole numbers as Integer.</summary>
        Friend Shared Function FromStore(ByVal raw As Object, ByVal kind As String) As Object
            If raw Is Nothing OrElse TypeOf raw Is DBNull Then Return DBNull.Value
            If IsDate(kind) Then
                If TypeOf raw Is Date Then Return raw
                Return Date.ParseExact(CStr(raw), {"yyyy/MM/dd", "yyyy/MM/dd H:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None)
            End If
            If TypeOf raw Is Long AndAlso CLng(raw) >= Integer.MinValue AndAlso CLng(raw) <= Integer.MaxValue Then Return CInt(raw)
            Return raw
        End Function

        ''' <summary>A value as the column of the given declared type stores it.</summary>
        Friend Shared Function ToStore(ByVal value As Object, ByVal kind As String) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If IsDate(kind) Then
                If TypeOf value Is String AndAlso CStr(value).Trim() = "" Then Return DBNull.Value
                Dim d As Date = CDate(value)
                Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "yyyy/MM/dd", "yyyy/MM/dd H:mm:ss"), CultureInfo.InvariantCulture)
            End If
            Dim k = kind.ToUpperInvariant()
            If k.Contains("INT") OrElse k.Contains("REAL") OrElse k.Contains("NUM") OrElse k.Contains("DOUB") Then
                If TypeOf value Is String Then
                    Dim s = CStr(value).Replace(",", "").Trim()
                    If s = "" Then Return DBNull.Value
                    If k.Contains("INT") Then Return CLng(s)
                    Return CDbl(s)
                End If
                If TypeOf value Is Boolean Then Return If(CBool(value), -1, 0)
                Return value
            End If
            If k.Contains("TEXT") OrElse k.Contains("CHAR") Then Return CStr(value)
            Return value
        End Function

        Private Shared Function IsDate(ByVal kind As String) As Boolean
            Return kind IsNot Nothing AndAlso kind.ToUpperInvariant().Contains("DATE")
        End Function

        ''' <summary>Jet SQL as the program writes it, made into SQLite's.</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            sql = Regex.Replace(sql, "^\s*PARAMETERS\s[^;]*;", "", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "(\bLIKE\s+')([^']*)'", Function(m) m.Groups(1).Value & m.Groups(2).Value.Replace("*", "%").Replace("?", "_") & "'", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "#([^#]+)#", Function(m) "'" & CStr(ToStore(m.Groups(1).Value, "DATETIME")) & "'")
            sql = Regex.Replace(sql, "\bCStr\(([^()]*)\)", "CAST($1 AS TEXT)", RegexOptions.IgnoreCase)
            Return sql
        End Function
    End Class

    Public Class QueryDef
        Private ReadOnly _db As Database
        Private ReadOnly _sql As String
        Private ReadOnly _parameters As New Parameters

        Friend Sub New(ByVal db As Database, ByVal sql As String)
            _db = db
            _sql = sql
            For Each m As Match In Regex.Matches(sql, "\[(prm\w+)\]", RegexOptions.IgnoreCase)
                _parameters.Add(m.Groups(1).Value)
            Next
        End Sub

        Public ReadOnly Property Parameters As Parameters
            Get
                Return _parameters
            End Get
        End Property

        Public Function OpenRecordset(Optional ByVal type As RecordsetTypeEnum = RecordsetTypeEnum.dbOpenDynaset) As Recordset
            Return _db.OpenRecordset(_sql, type, _parameters)
        End Function

        Public Sub Execute()
            _db.Execute(_sql, _parameters)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)

        Friend Sub Add(ByVal name As String)
            If Items.Exists(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase)) Then Return
            Items.Add(New Parameter With {.Name = name})
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Parameter
            Get
                Dim found = Items.Find(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then Throw New ArgumentException("パラメータ " & name & " がありません。")
                Return found
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Value As Object
    End Class

    ''' <summary>
    ''' The rows are read when the recordset opens. A dynaset over one table writes AddNew and Edit
    ''' through to that table on Update.
    ''' </summary>
    Public Class Recordset
        Private ReadOnly _db As Database
        Private ReadOnly _table As String
        Friend ReadOnly Names As New List(Of String)
        Friend ReadOnly Kinds As New List(Of String)
        Friend ReadOnly Rows As New List(Of Object())
        Friend ReadOnly RowIds As New List(Of Long)
        Private _pos As Integer
        Private _buffer As Object()
        Private _adding As Boolean
        Private ReadOnly _fields As Fields

        Friend Sub New(ByVal db As Database, ByVal table As String)
            _db = db
            _table = table
            _fields = New Fields(Me)
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return _pos >= Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' This gives the full row count at once, whereas DAO gives only the rows visited so far
        ''' for a dynaset or snapshot until MoveLast.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Sub MoveFirst()
            If Rows.Count = 0 Then NoCurrentRecord()
            _pos = 0
        End Sub

        Public Sub MoveLast()
            If Rows.Count = 0 Then NoCurrentRecord()
            _pos = Rows.Count - 1
        End Sub

        Public Sub MoveNext()
            If EOF Then NoCurrentRecord()
            _pos += 1
        End Sub

        Public Sub AddNew()
            ReDim _buffer(Names.Count - 1)
            For i = 0 To _buffer.Length - 1
                _buffer(i) = DBNull.Value
            Next
            _adding = True
        End Sub

        Public Sub Edit()
            If EOF Then NoCurrentRecord()
            _buffer = CType(Rows(_pos).Clone(), Object())
            _adding = False
        End Sub

        Public Sub Update(Optional ByVal type As Integer = UpdateTypeEnum.dbUpdateRegular, Optional ByVal force As Boolean = False)
            If _buffer Is Nothing Then Throw New InvalidOperationException("AddNew または Edit のない Update です。")
            If _table Is Nothing Then Throw New InvalidOperationException("このレコードセットは更新できません。")
            Dim params As New Parameters
            Dim places(Names.Count - 1) As String
            Dim stored(Names.Count - 1) As Object
            For i = 0 To Names.Count - 1
                Dim value = Database.ToStore(_buffer(i), Kinds(i))
                params.Add("prm" & i)
                params("prm" & i).Value = value
                places(i) = "[prm" & i & "]"
                stored(i) = Database.FromStore(value, Kinds(i))
            Next
            Dim sql As String
            If _adding Then
                sql = "INSERT INTO " & _table & " (" & String.Join(", ", Names) & ") VALUES (" & String.Join(", ", places) & ")"
            Else
                sql = "UPDATE " & _table & " SET " & String.Join(", ", Names.Select(Function(n, i) n & " = " & places(i))) & " WHERE rowid = " & RowIds(_pos)
            End If
            Using cmd = _db.Command(sql, params)
                cmd.ExecuteNonQuery()
            End Using
            If _adding Then
                Dim wasEof = EOF
                Rows.Add(stored)
                Using cmd = _db.Command("SELECT last_insert_rowid()", Nothing)
                    RowIds.Add(CLng(cmd.ExecuteScalar()))
                End Using
                If wasEof Then _pos = Rows.Count
            Else
                Rows(_pos) = stored
            End If
            _buffer = Nothing
        End Sub

        ''' <summary>
        ''' Close does nothing here, so the rows stay readable afterwards; DAO raises an error when
        ''' a closed recordset is used.
        ''' </summary>
        Public Sub Close()
        End Sub

        Friend Function GetValue(ByVal index As Integer) As Object
            If _buffer IsNot Nothing Then Return _buffer(index)
            If EOF Then NoCurrentRecord()
            Return Rows(_pos)(index)
        End Function

        ''' <summary>Outside AddNew and Edit only the row held in memory changes.</summary>
        Friend Sub SetValue(ByVal index As Integer, ByVal value As Object)
            If _buffer IsNot Nothing Then
                _buffer(index) = value
            Else
                If EOF Then NoCurrentRecord()
                ' DAO raises an error when a field is assigned without AddNew or Edit, instead of
                ' changing the current row.
                Rows(_pos)(index) = value
            End If
        End Sub

        Private Shared Sub NoCurrentRecord()
            Throw New InvalidOperationException("カレント レコードがありません。")
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly _rs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            _rs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _rs.Names.Count
            End Get
        End Property

        ''' <summary>A field by name, matched without regard to case; the first of duplicate names.</summary>
        Default Public ReadOnly Property Item(ByVal name As Object) As Field
            Get
                If TypeOf name Is String Then
                    Dim i = _rs.Names.FindIndex(Function(n) String.Equals(n, CStr(name), StringComparison.OrdinalIgnoreCase))
                    If i < 0 Then Throw New ArgumentException("この コレクションには項目 " & CStr(name) & " がありません。")
                    Return New Field(_rs, i)
                End If
                Return New Field(_rs, CInt(name))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly _rs As Recordset
        Private ReadOnly _index As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer)
            _rs = rs
            _index = index
        End Sub

        Public Property Value As Object
            Get
                Return _rs.GetValue(_index)
            End Get
            Set(ByVal v As Object)
                _rs.SetValue(_index, v)
            End Set
        End Property
    End Class

End Namespace
