Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The hospital database (SQLite): the connection string "Hospital" of the configuration file,
    ''' commands whose values go as parameters @p0, @p1, ... and dates stored as yyyy-MM-dd HH:mm:ss.
    ''' </summary>
    Friend Module Database

        ''' <summary>
        ''' Stored dates are written as text in this form, so SQL compares and sorts them as text in
        ''' time order, for example in ORDER BY g.GivenTime and in the exact match on ScheduledTime.
        ''' </summary>
        Friend Const StoredDateFormat As String = "yyyy-MM-dd HH:mm:ss"
        ''' <summary>
        ''' This is the 12-hour form with AM/PM that the pages show, and ShowDates turns stored text
        ''' into it.
        ''' </summary>
        Friend Const ShownDateFormat As String = "dd/MM/yyyy hh:mm:ss tt"

        ''' <summary>
        ''' Each call opens a new connection, and the caller owns it and must dispose it; Query and
        ''' Execute do this with Using.
        ''' </summary>
        Friend Function Connect() As SqliteConnection
            Dim cn As New SqliteConnection(ConfigurationManager.ConnectionStrings("Hospital").ConnectionString)
            cn.Open()
            ' SQLite enforces foreign keys only on a connection that has turned them on, so each
            ' new connection runs this before any command.
            Using pragma As New SqliteCommand("PRAGMA foreign_keys = ON", cn)
                pragma.ExecuteNonQuery()
            End Using
            Return cn
        End Function

        Friend Function NewCommand(ByVal cn As SqliteConnection, ByVal sql As String, ByVal values() As Object) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(TypeOf values(i) Is Date, CDate(values(i)).ToString(StoredDateFormat, CultureInfo.InvariantCulture), values(i)))
            Next
            Return cmd
        End Function

        Friend Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            ' The connection is closed when Fill returns, so the table the caller gets is
            ' disconnected.
            Using cn As SqliteConnection = Connect(), da As New SqliteDataAdapter(NewCommand(cn, sql, values))
                da.Fill(dt)
            End Using
            Return dt
        End Function

        Friend Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using cn As SqliteConnection = Connect(), cmd As SqliteCommand = NewCommand(cn, sql, values)
                ' The count of changed rows is returned, and StopDrugGiven reads a count above
                ' zero as success.
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Turns the stored dates of these text columns into the shown form; an empty one stays empty.</summary>
        Friend Sub ShowDates(ByVal dt As DataTable, ByVal ParamArray columns() As String)
            For Each row As DataRow In dt.Rows
                For Each column As String In columns
                    ' A non-empty value that is not in StoredDateFormat makes ParseExact throw.
                    If row(column).ToString() <> "" Then
                        ' For example, stored 14:05:00 is shown as 02:05:00 PM.
                        row(column) = Date.ParseExact(row(column).ToString(), StoredDateFormat, CultureInfo.InvariantCulture).ToString(ShownDateFormat, CultureInfo.InvariantCulture)
                    End If
                Next
            Next
        End Sub

    End Module

End Namespace
