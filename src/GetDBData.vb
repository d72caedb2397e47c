''' <summary>
''' The readings database: an SQLite file in place of an Access file over OleDb. Each call opens
''' it, and a missing file is made from Schema.sql with one user.
''' </summary>
Public Class GetDBData

    ''' <summary>
    ''' The PParasType of a reading: the kind of meter that took it.
    ''' </summary>
    Public Enum MeasureType
        MP = 0 'multi-parameter meter
        IRT = 1 'thermometer
        BG = 3 'glucose meter
    End Enum

    ''' <summary>
    ''' The database file, beside the program.
    ''' </summary>
    Public Shared DBFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Teldalor.db")

    ''' <summary>
    ''' The command on a newly opened connection, which its caller closes.
    ''' </summary>
    Private Shared Function Open(ByVal sql As String, ByVal args() As Object) As SqliteCommand
        Dim bNew As Boolean = Not IO.File.Exists(DBFile)
        Dim conn As New SqliteConnection("Data Source=" & DBFile)
        conn.Open()
        If bNew Then
            Using r As New IO.StreamReader(GetType(GetDBData).Assembly.GetManifestResourceStream("Teldalor.Schema.sql")), cmd As New SqliteCommand(r.ReadToEnd, conn)
                cmd.ExecuteNonQuery()
            End Using
        End If
        Dim command As New SqliteCommand(sql, conn)
        ' The values go in as @p0, @p1, ... in their order.
        For i As Integer = 0 To args.Length - 1
            command.Parameters.AddWithValue("@p" & i, args(i))
        Next
        Return command
    End Function

    Public Shared Function Query(ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As SqliteCommand = Open(sql, args), conn As SqliteConnection = cmd.Connection, da As New SqliteDataAdapter(cmd)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Runs an update and returns the number of rows it changed.
    ''' </summary>
    Public Shared Function Execute(ByVal sql As String, ByVal ParamArray args() As Object) As Integer
        Using cmd As SqliteCommand = Open(sql, args), conn As SqliteConnection = cmd.Connection
            Return cmd.ExecuteNonQuery()
        End Using
    End Function
End Class
