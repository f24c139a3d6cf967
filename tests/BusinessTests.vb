''' <summary>
''' The business classes that the page calls, against a database made from the shipped schema.
''' </summary>
<TestFixture>
Public Class BusinessTests

    ''' <summary>
    ''' This is the file path of the current test's database, and its whole folder is deleted after
    ''' each test.
    ''' </summary>
    Private db As String
    Private ReadOnly drugs As New DrugBLL

    <SetUp>
    Public Sub NewDatabaseWithOrders()
        Dim folder As String = NewDatabase()
        ' DataDirectory is set before any business call, and Connect reads the connection string
        ' afresh on every call.
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        db = Path.Combine(folder, "Hospital.db")
        AddUsers(db)
        AddAdmission(db, "IP1")
        AddOrder(db, "IP1", 1, "IT1", "PLAIN")
        AddOrder(db, "IP1", 2, "IT2", "SOS", sos:="Y")
        AddOrder(db, "IP1", 3, "IT3", "ONCE", onceOnly:="Y")
        AddOrder(db, "IP1", 4, "IT4", "HIGH RISK", dblVerif:="Y")
        ' This order is SOS but was stopped an hour ago, so it is COMPLETE and never SOS or
        ' PRESENT.
        AddOrder(db, "IP1", 5, "IT5", "STOPPED SOS", sos:="Y", finishTime:=Date.Now.AddHours(-1))
        ' This order is at outlet OP2, so no list for OP1 shows it.
        AddOrder(db, "IP1", 6, "IT6", "OTHER OUTLET", outlet:="OP2")
        ' This order is external with an empty ItCode, so lists name it 9001.
        AddOrder(db, "IP1", 7, "", "EXTERNAL", externalCode:=9001)
    End Sub

    <TearDown>
    Public Sub RemoveDatabase()
        Directory.Delete(Path.GetDirectoryName(db), True)
    End Sub

    ''' <summary>
    ''' Codes joins the IT_CODE of each row for outlet OP1 and admission IP1, in PdcSlNo order.
    ''' </summary>
    Private Function Codes(ByVal filter As String) As String
        Return String.Join(",", drugs.GetPatDrugGivenDoctorSingleEntry("OP1", "IP1", filter).AsEnumerable().Select(Function(r) r("IT_CODE").ToString()))
    End Function

    Private Function Dose(ByVal pdcSlNo As String, ByVal itCode As String, ByVal given As Date) As PatDrugGivenDto
        ' The scheduled time is six hours back, earlier than every given time these tests use.
        Return New PatDrugGivenDto With {.IpNo = "IP1", .PdcSlNo = pdcSlNo, .MultiDoseSlno = "1", .ItCode = itCode, .PtdDate = Date.Parse(Stored(Date.Now.AddHours(-6))),
            .PtdGivTime = given, .PdnDosage = "1", .PdcDosage = "1-0-1", .DoCode = "", .PtcGiven = "N", .PtcGivenBy = "asha", .UserCode = "N001", .PdcSOS = "N",
            .PtcOnceOnly = "N", .PtnOpnKey = "0", .PtcDoubleVerified = "N", .PtcDoubleVerifiedUser = "", .TestDoseRemark = "", .GivenRemarks = "", .sOmit = "N"}
    End Function

    <Test>
    Public Sub EachFilterListsItsOrdersAtTheOutlet()
        ' IT6 is missing because it is at another outlet, and 9001 comes last because its PdcSlNo
        ' is 7.
        Assert.AreEqual("IT1,IT2,IT3,IT4,IT5,9001", Codes("ALL"))
        Assert.AreEqual("IT1,IT2,IT3,IT4,9001", Codes("PRESENT"))
        Assert.AreEqual("IT5", Codes("COMPLETE"))
        Assert.AreEqual("IT2", Codes("SOS"))
        Assert.AreEqual("IT3", Codes("ONETIME"))
        Assert.AreEqual("IT4", Codes("HIGHRISK"))
    End Sub

    <Test>
    Public Sub SaveStoresEveryDoseAndTheListsShowThem()
        Dim first As Date = Date.Parse(Stored(Date.Now.AddHours(-2)))
        Dim testDose As PatDrugGivenDto = Dose("1", "IT1", first)
        testDose.IsTestDose = True
        testDose.TestDoseRemark = "skin test"
        Dim omitted As PatDrugGivenDto = Dose("1", "IT1", first.AddHours(1))
        omitted.sOmit = "Y"
        Dim external As PatDrugGivenDto = Dose("7", "", first)
        external.ExternalMedicineCode = 9001

        ' The omitted dose is listed first, but the nurse query orders by GivenTime, so the test
        ' dose comes back as row 0.
        Assert.IsTrue(drugs.SaveDrugMarkForSingleEntry(New List(Of PatDrugGivenDto) From {omitted, testDose, external}))

        ' The external dose has PdcSlNo 7 and an empty ItCode, so this lookup for IT1 leaves it
        ' out.
        Dim saved As DataTable = drugs.GetPatDrugGivenNurseSingleEntry("OP1", "IP1", "IT1", "1", testDose.PtdDate, "1", "N")
        Assert.AreEqual({Shown(first), Shown(first.AddHours(1))}, saved.AsEnumerable().Select(Function(r) r("GivenTime").ToString()))
        Assert.AreEqual("True", saved.Rows(0)("IsTestDose"))
        Assert.AreEqual("skin test", saved.Rows(0)("TestRemark"))
        Assert.AreEqual("Y", saved.Rows(1)("Omit"))
        Assert.AreEqual(Shown(first.AddHours(1)), saved.Rows(1)("omittedTime"))
        ' With externalYN "Y", the text "9001" is cast to an integer and matched against
        ' ExternalCode.
        Assert.AreEqual(1, drugs.GetPatDrugGivenNurseSingleEntry("OP1", "IP1", "9001", "7", testDose.PtdDate, "1", "Y").Rows.Count)

        ' Row 0 is order 1 (IT1): it has two doses, and its latest given time is first plus one
        ' hour.
        Dim order As DataRow = drugs.GetPatDrugGivenDoctorSingleEntry("OP1", "IP1", "PRESENT").Rows(0)
        Assert.AreEqual(2, order("MarkCount"))
        Assert.AreEqual("Y", order("PTC_GIVEN"))
        Assert.AreEqual(Shown(first.AddHours(1)), order("GivenTime"))
    End Sub

    <Test>
    Public Sub SaveThatFailsStoresNone()
        ' The second dose names no order, so its insert fails and the rollback also removes the
        ' first dose.
        Dim doses As New List(Of PatDrugGivenDto) From {Dose("1", "IT1", Date.Now.AddHours(-1)), Dose("99", "IT99", Date.Now.AddHours(-1))}
        Assert.IsFalse(drugs.SaveDrugMarkForSingleEntry(doses))
        Assert.AreEqual(0, Scalar(db, "SELECT COUNT(*) FROM DrugGiven"))
    End Sub

    <Test>
    Public Sub StopStopsAnOrderOnce()
        Assert.IsTrue(drugs.StopDrugGiven("IP1", "1", "IT1", "1", "N", "", "", 0))
        ' The second call matches nothing because FinishTime is no longer null.
        Assert.IsFalse(drugs.StopDrugGiven("IP1", "1", "IT1", "1", "N", "", "", 0))
        Assert.IsTrue(drugs.StopDrugGiven("IP1", "7", "9001", "1", "Y", "", "", 0))
        ' COMPLETE now holds IT5 and the two orders just stopped, in PdcSlNo order.
        Assert.AreEqual("IT1,IT5,9001", Codes("COMPLETE"))
    End Sub

    <Test>
    Public Sub UsersValidateByNameAndPasswordAndOnlySomeMayDoubleVerify()
        Dim users As New UserProfileBLL
        Assert.AreEqual("N002", users.ValidateUser("bina", "bina123").UserCode)
        Assert.IsEmpty(users.ValidateUser("bina", "wrong").UserCode)
        Assert.IsTrue(drugs.ChkUserPermission("N002"))
        Assert.IsFalse(drugs.ChkUserPermission("N003"))
    End Sub

End Class
