' Stand-in for ADODB, as an Access project's CurrentProject.Connection hands it out. Command.Execute runs
' the given SQL for real on SQLite (Mono.Data.Sqlite): the project's server objects are the rows of
' dbo.sysObjects in an attached in-memory database, and user_name() is registered as a function.
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum DataTypeEnum
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Class Connection
        ''' <summary>Name and xtype of each server object.</summary>
        Friend ReadOnly ServerObjects As List(Of String())

        Friend Sub New(ByVal serverObjects As List(Of String()))
            Me.ServerObjects = serverObjects
        End Sub
    End Class

    Public Class Command
        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(UserName))
        End Sub

        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        Public Property CommandType As CommandTypeEnum
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
            ' Only Value is kept: Name, Type, Direction and Size are dropped, unlike ADODB's
            ' Parameter, which carries them. Parameters therefore bind by position alone.
            Return New Parameter With {.Value = Value}
        End Function

        ''' <summary>Runs CommandText with the parameters in order for its ? marks.</summary>
        Public Function Execute() As Recordset
            ' Each call builds a new in-memory database and discards it afterwards, so nothing a
            ' command writes reaches the next Execute, unlike a real ADODB connection. CommandType
            ' is not read.
            Using con As New SqliteConnection("Data Source=:memory:")
                con.Open()
                Using setup As New SqliteCommand("ATTACH DATABASE ':memory:' AS dbo; CREATE TABLE dbo.sysObjects (id INTEGER PRIMARY KEY, uid INTEGER, name TEXT, xtype TEXT, type TEXT)", con)
                    setup.ExecuteNonQuery()
                End Using
                For Each obj In ActiveConnection.ServerObjects
                    Using insert As New SqliteCommand("INSERT INTO dbo.sysObjects (uid, name, xtype, type) VALUES (1, ?, ?, ?)", con)
                        insert.Parameters.Add(New SqliteParameter With {.Value = obj(0)})
                        insert.Parameters.Add(New SqliteParameter With {.Value = obj(1)})
                        insert.Parameters.Add(New SqliteParameter With {.Value = obj(1)})
                        insert.ExecuteNonQuery()
                    End Using
                Next
                Using cmd As New SqliteCommand(CommandText, con)
                    For Each p In Parameters
                        cmd.Parameters.Add(New SqliteParameter With {.Value = p.Value})
                    Next
                    Dim rs As New Recordset
                    Using reader = cmd.ExecuteReader()
                        While reader.Read()
                            Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                            For i = 0 To reader.FieldCount - 1
                                row(reader.GetName(i)) = reader.GetValue(i)
                            Next
                            rs.Rows.Add(row)
                        End While
                    End Using
                    Return rs
                End Using
            End Using
        End Function
    End Class

    ''' <summary>user_name(uid): the schema owner's name; every object here belongs to dbo.</summary>
    <SqliteFunction(Name:="user_name", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class UserName
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            ' The uid is ignored, unlike SQL Server's user_name, which looks up the user for each
            ' uid.
            Return "dbo"
        End Function
    End Class

    Public Class Parameters
        Inherits List(Of Parameter)

        Public Sub Append(ByVal [Object] As Parameter)
            Add([Object])
        End Sub
    End Class

    Public Class Parameter
        Public Property Value As Object
    End Class

    Public Class Recordset
        Friend ReadOnly Rows As New List(Of Dictionary(Of String, Object))
        Private position As Integer

        ''' <summary>True past the last row, or at once when the command returned none.</summary>
        Public ReadOnly Property EOF As Boolean
            Get
                Return position >= Rows.Count
            End Get
        End Property

        Public Sub MoveFirst()
            position = 0
        End Sub

        Public ReadOnly Property Fields(ByVal Index As String) As Field
            Get
                Return New Field With {.Value = Rows(position)(Index)}
            End Get
        End Property
    End Class

    Public Class Field
        Public Property Value As Object
    End Class

End Namespace
