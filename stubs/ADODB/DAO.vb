' Stands in for the COM library DAO (Microsoft DAO 3.6, the Jet data access objects) over the SQLite
' file that ADODB.vb opens for a Jet database path. Only the members MideRia calls.
Option Strict Off
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Namespace DAO

    ''' <summary>
    ''' Mimics DAO databases, query definitions and table definitions on the ADODB engine, with only
    ''' four field types accepted when a column is added.
    ''' </summary>
    Public Enum DataTypeEnum
        dbBoolean = 1
        dbInteger = 3
        dbLong = 4
        dbText = 10
    End Enum

    Public Enum RecordsetOptionEnum
        dbFailOnError = 128
    End Enum

    Public Class DBEngine
        ''' <summary>
        ''' Options, ReadOnly and Connect are ignored, so a database opened read-only still takes
        ''' writes here, unlike DAO.
        ''' </summary>
        Public Function OpenDatabase(Name As String, Optional Options As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Connect As Object = Nothing) As Database
            Return New Database With {.Eng = ADODB.Engine.OpenFile(Name), .Name = Name}
        End Function

        ' A real compaction: SQLite writes a vacuumed copy of SrcName to DstName, which must not exist yet.
        Public Sub CompactDatabase(SrcName As String, DstName As String, Optional DstLocale As Object = Nothing, Optional Options As Object = Nothing, Optional SrcLocale As Object = Nothing)
            Dim dst = ADODB.Engine.MapPath(DstName)
            If File.Exists(dst) Then Throw New IOException("Database '" & DstName & "' already exists.")
            Dim e = ADODB.Engine.OpenFile(SrcName)
            Try
                e.Exec("VACUUM INTO ?", New List(Of Object) From {dst})
            Finally
                e.Close()
            End Try
        End Sub
    End Class

    Public Class DBEngineClass
        Inherits DBEngine
    End Class

    Public Class Database
        Friend Eng As ADODB.Engine
        Public Property Name As String

        ' A table name or a SELECT statement; every row is read at once.
        Public Function OpenRecordset(Name As String, Optional Type As Object = Nothing, Optional Options As Object = Nothing, Optional LockEdit As Object = Nothing) As Recordset
            Dim sql = If(Name.Trim().Contains(" "), Name, "SELECT * FROM [" & Name & "]")
            Dim rs As New Recordset
            rs.Load(Eng, Eng.Run(sql, Nothing, False))
            Return rs
        End Function

        ''' <summary>
        ''' Name is ignored, so no stored query is created, as DAO would do for a named QueryDef.
        ''' </summary>
        Public Function CreateQueryDef(Optional Name As String = "", Optional SQLText As String = "") As QueryDef
            Return New QueryDef(Me, SQLText)
        End Function

        Public ReadOnly Property TableDefs As TableDefs
            Get
                Return New TableDefs(Me)
            End Get
        End Property

        Public Sub Close()
            If Eng IsNot Nothing Then Eng.Close()
            Eng = Nothing
        End Sub
    End Class

    Public Class Recordset
        Inherits ADODB.Recordset
        ''' <summary>
        ''' Unlike DAO, a field can be set without Edit or AddNew, since assigning a value starts an
        ''' edit. RecordCount also gives every row at once rather than only the rows reached so far.
        ''' </summary>
        Public Sub New()
            UpdateOnMove = False
        End Sub
    End Class

    Public Class QueryDef
        Private Db As Database
        Public Property SQL As String
        Public ReadOnly Property Parameters As New Parameters

        Friend Sub New(db As Database, sqlText As String)
            Me.Db = db
            SQL = sqlText
            Dim m = System.Text.RegularExpressions.Regex.Match(sqlText, "^\s*PARAMETERS\s+([^;]*);", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success Then
                For Each d In m.Groups(1).Value.Split(","c)
                    Parameters.List.Add(New Parameter With {.Name = d.Trim().Split(" "c)(0).Trim("["c, "]"c)})
                Next
            End If
        End Sub

        ' Without dbFailOnError, rows that would break a key are left out, as Jet does.
        Public Sub Execute(Optional Options As Object = Nothing)
            If Db Is Nothing OrElse Db.Eng Is Nothing Then Throw New InvalidOperationException("Object invalid or no longer set.")
            Dim fail = Options IsNot Nothing AndAlso (CInt(Options) And RecordsetOptionEnum.dbFailOnError) <> 0
            Db.Eng.Run(SQL, Parameters.List.ToDictionary(Function(p) p.Name, Function(p) p.Value, StringComparer.OrdinalIgnoreCase), Not fail)
        End Sub

        Public Sub Close()
            Db = Nothing
        End Sub
    End Class

    Public Class Parameters
        Friend List As New List(Of Parameter)
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Parameter
            Get
                Dim p = If(TypeOf Index Is String, List.FirstOrDefault(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase)), List.ElementAtOrDefault(CInt(Index)))
                If p Is Nothing Then Throw New KeyNotFoundException("Item not found in this collection.")
                Return p
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class TableDefs
        Private ReadOnly Db As Database
        Friend Sub New(db As Database)
            Me.Db = db
        End Sub

        ' A table that does not exist raises an error.
        Default Public ReadOnly Property Item(Index As Object) As TableDef
            Get
                Return New TableDef(Db, Db.Eng.TableName(CStr(Index)))
            End Get
        End Property
    End Class

    Public Class TableDef
        Private ReadOnly Db As Database
        Public ReadOnly Property Name As String
        Public ReadOnly Property Fields As Fields

        Friend Sub New(db As Database, name As String)
            Me.Db = db
            Me.Name = name
            Fields = New Fields(Me)
            Fields.Refresh()
        End Sub

        Public Function CreateField(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Size As Object = Nothing) As Field
            Return New Field With {.Name = CStr(Name), .Type = If(Type Is Nothing, 0, CInt(Type)), .Size = If(Size Is Nothing, 0, CInt(Size))}
        End Function

        ' Adds the column to the table (ALTER TABLE). Yes/No columns start as False, as in Jet.
        Friend Sub AddColumn(f As Field)
            Dim decl As String
            Select Case f.Type
                Case DataTypeEnum.dbBoolean : decl = "YESNO NOT NULL DEFAULT 0"
                Case DataTypeEnum.dbInteger : decl = "SMALLINT"
                Case DataTypeEnum.dbLong : decl = "LONG"
                Case DataTypeEnum.dbText : decl = "VARCHAR(" & If(f.Size > 0, f.Size, 255) & ")"
                Case Else : Throw New ArgumentException("Invalid field data type.")
            End Select
            Db.Eng.Exec("ALTER TABLE [" & Name & "] ADD COLUMN [" & f.Name & "] " & decl, Nothing)
        End Sub

        Friend Function Columns() As List(Of String())
            Return Db.Eng.TableColumns(Name)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly Td As TableDef
        Private List As New List(Of Field)
        Friend Sub New(td As TableDef)
            Me.Td = td
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim f = If(TypeOf Index Is String, List.FirstOrDefault(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase)), List.ElementAtOrDefault(CInt(Index)))
                If f Is Nothing Then Throw New KeyNotFoundException("Item not found in this collection.")
                Return f
            End Get
        End Property

        ''' <summary>
        ''' The new column is not added to this collection until Refresh is called, while DAO lists
        ''' an appended field at once.
        ''' </summary>
        Public Sub Append([Object] As Object)
            Td.AddColumn(CType([Object], Field))
        End Sub

        Public Sub Refresh()
            List = Td.Columns().Select(Function(c) New Field With {.Name = c(0), .AllowZeroLength = ADODB.Engine.IsText(c(1).ToUpperInvariant())}).ToList()
        End Sub
    End Class

    ' A column of a TableDef. SQLite text columns always take zero-length strings.
    Public Class Field
        Public Property Name As String
        Public Property Type As Integer
        Public Property Size As Integer
        Public Property AllowZeroLength As Boolean
    End Class

End Namespace
