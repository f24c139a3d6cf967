''' <summary>
''' Databases made from the shipped schema, and the rows that the tests put in them.
''' </summary>
Public Module TestData

    ''' <summary>
    ''' Gives the text form used for date columns written to the database: a 24-hour clock with
    ''' fields from largest to smallest. For example, 2:05 PM becomes "14:05:00" in the time part.
    ''' </summary>
    Public Function Stored(ByVal value As Date) As String
        Return value.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>
    ''' Gives the display form, with the day before the month and a 12-hour clock with AM/PM in
    ''' invariant culture. For example, 14:05:00 shows as "02:05:00 PM".
    ''' </summary>
    Public Function Shown(ByVal value As Date) As String
        Return value.ToString("dd/MM/yyyy hh:mm:ss tt", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>A new folder holding Hospital.db made from src/App_Data/Schema.sql; returns the folder.</summary>
    Public Function NewDatabase() As String
        ' The "N" format writes the GUID as 32 hex digits with no hyphens, so each call gets its
        ' own folder and no two tests share a database.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "drugmarking-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The schema path climbs two folders above the test output directory. The script runs with
        ' no parameters, and opening the connection creates Hospital.db.
        Run(Path.Combine(folder, "Hospital.db"), File.ReadAllText(Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "src", "App_Data", "Schema.sql")))
        Return folder
    End Function

    Public Sub Run(ByVal db As String, ByVal sql As String, ByVal ParamArray values() As Object)
        Execute(db, sql, values, Function(cmd) cmd.ExecuteNonQuery())
    End Sub

    Public Function Scalar(ByVal db As String, ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return Execute(db, sql, values, Function(cmd) cmd.ExecuteScalar())
    End Function

    Private Function Execute(Of T)(ByVal db As String, ByVal sql As String, ByVal values() As Object, ByVal run As Func(Of SqliteCommand, T)) As T
        ' Each call opens and disposes its own connection, so nothing stays open between helper
        ' calls.
        Using cn As New SqliteConnection("Data Source=" & db), cmd As New SqliteCommand(sql, cn)
            cn.Open()
            ' Values bind by position, so values(0) becomes @p0. The SQL must name its
            ' placeholders this way, and an empty ParamArray adds none.
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return run(cmd)
        End Using
    End Function

    ''' <summary>asha (N001) and bina (N002) may double-verify, cyril (N003) may not.</summary>
    Public Sub AddUsers(ByVal db As String)
        ' OR IGNORE skips rows that clash with a constraint, so this can run twice on one
        ' database.
        Run(db, "INSERT OR IGNORE INTO UserProfile VALUES ('N001', 'asha', 'asha123', 'Y'), ('N002', 'bina', 'bina123', 'Y'), ('N003', 'cyril', 'cyril123', 'N')")
    End Sub

    ''' <summary>An admission of JOHN SMITH, a man of 40 years and 2 months.</summary>
    Public Sub AddAdmission(ByVal db As String, ByVal ipNo As String)
        ' The patient id is "P" plus the IP number, and the Admission row below reuses it so the
        ' two rows link.
        Run(db, "INSERT INTO Patient VALUES (@p0, 'JOHN SMITH', 'M', @p1)", "P" & ipNo, Date.Today.AddYears(-40).AddMonths(-2).ToString("yyyy-MM-dd"))
        Run(db, "INSERT INTO Admission VALUES (@p0, @p1, @p2, 'Anil Kumar', 'NS-2 West', 'Semi Private', 'Room 204', 'B204A', '204-A')",
            ipNo, "P" & ipNo, Stored(Date.Now.AddDays(-2)))
    End Sub

    ''' <summary>A drug order scheduled six hours ago; flags are Sos, OnceOnly and DblVerifReq as Y/N.</summary>
    Public Sub AddOrder(ByVal db As String, ByVal ipNo As String, ByVal pdcSlNo As Integer, ByVal itCode As String, ByVal name As String,
                        Optional ByVal sos As String = "N", Optional ByVal onceOnly As String = "N", Optional ByVal dblVerif As String = "N",
                        Optional ByVal finishTime As Object = Nothing, Optional ByVal stopTime As Object = Nothing,
                        Optional ByVal requested As Object = Nothing, Optional ByVal outlet As String = "OP1", Optional ByVal externalCode As Integer = 0)
        ' The request time defaults to seven hours ago, one hour before scheduling. A stop or
        ' finish time left as Nothing is stored as NULL.
        Run(db, "INSERT INTO DrugOrder (IpNo, PdcSlNo, ItCode, ExternalCode, OutletCode, ItemName, Dosage, Dose, Sos, OnceOnly, DblVerifReq, " &
                "Category, ScheduledTime, StopTime, FinishTime, RequestDate) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, '1-0-1', '1', @p6, @p7, @p8, " &
                "'TABLET', @p9, @p10, @p11, @p12)",
            ipNo, pdcSlNo, itCode, externalCode, outlet, name, sos, onceOnly, dblVerif, Stored(Date.Now.AddHours(-6)),
            If(stopTime Is Nothing, DBNull.Value, Stored(stopTime)), If(finishTime Is Nothing, DBNull.Value, Stored(finishTime)),
            Stored(If(requested, Date.Now.AddHours(-7))))
    End Sub

End Module
