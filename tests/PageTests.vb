''' <summary>
''' The jobs of the Drug Marking page, through the running site as a nurse's browser uses it. Each test has an admission of its own
''' in the site's database (SITE_DB).
''' </summary>
<TestFixture>
Public Class PageTests

    ''' <summary>
    ''' Tests write straight into the running site's database, so each one works under its own
    ''' admission.
    ''' </summary>
    Private Shared ReadOnly db As String = Environment.GetEnvironmentVariable("SITE_DB")
    ''' <summary>
    ''' This shared counter numbers the admissions IP1, IP2 and so on, one per test, so rows from
    ''' different tests never mix.
    ''' </summary>
    Private Shared admissions As Integer

    Private ipNo As String

    <OneTimeSetUp>
    Public Sub Users()
        ' The users are added once for the whole fixture.
        AddUsers(db)
    End Sub

    <SetUp>
    Public Sub NewAdmission()
        admissions += 1
        ipNo = "IP" & admissions
        AddAdmission(db, ipNo)
    End Sub

    Private Function PagePath(Optional ByVal query As String = "") As String
        ' The patient number is "P" followed by the admission number, and query adds further
        ' parameters such as &HideFinish=Y.
        Return "/NS/NursesDrugMaring.aspx?IpNo=" & ipNo & "&Pt_No=P" & ipNo & query
    End Function

    Private Sub AddDose(ByVal pdcSlNo As Integer, ByVal itCode As String, ByVal given As Date)
        ' The dose copies its order's keys and scheduled time, so it joins to that order and
        ' counts as given at the stated time.
        Run(db, "INSERT INTO DrugGiven (IpNo, PdcSlNo, MultiDoseSlno, ItCode, ExternalCode, ScheduledTime, GivenTime, UserCode) " &
                "SELECT IpNo, PdcSlNo, MultiDoseSlno, ItCode, ExternalCode, ScheduledTime, @p2, 'N001' FROM DrugOrder WHERE IpNo = @p0 AND PdcSlNo = @p1",
            ipNo, pdcSlNo, Stored(given))
    End Sub

    ''' <summary>Marks a dose of the medicine at that time (text as typed) with the other fields changed.</summary>
    Private Function Mark(ByVal page As Browser, ByVal medicine As String, ByVal time As String, ByVal ParamArray changes() As String) As String
        ' Row finds the repeater prefix from the item-name hidden field.
        Dim row As String = page.Row(medicine)
        ' The mark button and time box are resolved within that row. changes alternate field and
        ' value: even entries are turned into the row's full field names and odd entries pass
        ' through, so "chkOmit", "on" ticks that row's box.
        Return page.Click(page.Name(row, "MarkingBtn"), {page.Name(row, "txtMedMarkDateTime"), time}.Concat(
            changes.Select(Function(c, i) If(i Mod 2 = 0, page.Name(row, c), c))).ToArray())
    End Function

    <Test>
    Public Sub OpenSendsToSignInThenShowsThePatientAndPresentOrders()
        ' The admit date is read from the database and formatted the way the page shows it.
        Dim admitted As String = Shown(Date.Parse(Scalar(db, "SELECT AdmitDate FROM Admission WHERE IpNo = @p0", ipNo)))
        AddOrder(db, ipNo, 1, "IT1", "PARACETAMOL 500MG TAB")
        AddOrder(db, ipNo, 2, "IT2", "PANTOPRAZOLE 40MG TAB", finishTime:=Date.Now.AddHours(-1))
        Dim page As New Browser
        page.Open(PagePath())
        ' An unsigned visit lands on the sign-in form, and signing in returns to the same path and
        ' query.
        StringAssert.EndsWith("/Login.aspx", page.Address.AbsolutePath)
        page.SignIn("asha", "asha123")
        Assert.AreEqual(PagePath(), page.Address.PathAndQuery)
        For Each shown As String In {"P" & ipNo, "John Smith", "M/ 40Y 2M", "Dr. Anil Kumar", ipNo, admitted, "NS-2 West", "Semi Private", "Room 204", "204-A", "PARACETAMOL 500MG TAB"}
            StringAssert.Contains(shown, page.Html)
        Next
        ' The default filter is Present, so the order stopped an hour ago is left out.
        StringAssert.DoesNotContain("PANTOPRAZOLE", page.Html)
        StringAssert.IsMatch("id=""rdBtn_Present""[^>]*checked", page.Html)
    End Sub

    <Test>
    Public Sub WithoutAnAdmissionTheHeaderIsHiddenAndTheListEmpty()
        ' Without IpNo there is no admission, so the header is hidden and the list has no rows.
        Dim page As Browser = Browser.Nurse("/NS/NursesDrugMaring.aspx")
        StringAssert.IsMatch("(?i)id=""div_patInfo""[^>]*display:none", page.Html)
        StringAssert.DoesNotContain("class=""MedRow""", page.Html)
    End Sub

    <Test>
    Public Sub FiltersKeepTheTwoLatestOrdersOfAnItemOrderedThreeTimes()
        For pdcSlNo As Integer = 1 To 3
            ' The three orders of one item were requested 9, 8 and 7 hours ago, and the filter
            ' keeps the two latest, PdcSlNo 2 and 3.
            AddOrder(db, ipNo, pdcSlNo, "IT1", "HEPARIN 5000 IU INJ", dblVerif:="Y", requested:=Date.Now.AddHours(-10 + pdcSlNo))
        Next
        AddOrder(db, ipNo, 4, "IT2", "ONDANSETRON 4MG INJ", sos:="Y")
        Dim page As Browser = Browser.Nurse(PagePath())
        page.Click("rdBtn_highRisk")
        ' Distinct is used because a hidden field can repeat across a row's dose lines.
        CollectionAssert.AreEquivalent({"2", "3"}, page.Values("rptr_DrugMarking$", "hdnItemPatDrgCode").Distinct())
        StringAssert.DoesNotContain("ONDANSETRON", page.Html)
        page.Click("rdBtn_SOS")
        CollectionAssert.AreEqual({"ONDANSETRON 4MG INJ"}, page.Values("rptr_DrugMarking$", "hdnItemItemName").Distinct())
    End Sub

    <Test>
    Public Sub MarkAddsAPendingTestDose()
        AddOrder(db, ipNo, 1, "IT1", "PARACETAMOL 500MG TAB")
        Dim page As Browser = Browser.Nurse(PagePath())
        ' The dose marked with a test remark stays pending, shown as not given, until Save.
        Mark(page, "PARACETAMOL 500MG TAB", Shown(Date.Now.AddMinutes(-1)), "txtTestremarks", "skin test", "chkTestDose", "on")
        Dim doses As String = page.Row("PARACETAMOL 500MG TAB") & "rptr_MedMarking$"
        CollectionAssert.AreEqual({"N"}, page.Values(doses, "hdnItemMedGiven"))
        CollectionAssert.AreEqual({"True"}, page.Values(doses, "hdnIstestdose"))
        CollectionAssert.AreEqual({"skin test"}, page.Values(doses, "hdnTestRemark"))
    End Sub

    <Test>
    Public Sub MarkRefusesWhatTheRulesForbid()
        Dim marked As Date = Date.Parse(Stored(Date.Now.AddHours(-2)))
        AddOrder(db, ipNo, 1, "IT1", "PARACETAMOL 500MG TAB")
        AddOrder(db, ipNo, 2, "IT2", "CEFTRIAXONE 1G INJ", stopTime:=Date.Now.AddHours(-3))
        AddOrder(db, ipNo, 3, "IT3", "HEPARIN 5000 IU INJ", dblVerif:="Y")
        AddDose(1, "IT1", marked)
        Dim page As Browser = Browser.Nurse(PagePath())
        ' Each mark breaks one rule: an empty time, a future time, a time seven hours back, a mark
        ' after the order's stop time, high risk without verification, and a time already stored.
        StringAssert.Contains("'Enter Date Time'", Mark(page, "PARACETAMOL 500MG TAB", ""))
        StringAssert.Contains("'Mark Date Exceeds Current Date'", Mark(page, "PARACETAMOL 500MG TAB", Shown(Date.Now.AddHours(1))))
        StringAssert.Contains("'Mark Date Cannot Be Less Than or Equal to Scheduled Date'", Mark(page, "PARACETAMOL 500MG TAB", Shown(Date.Now.AddHours(-7))))
        StringAssert.Contains("'Mark Date Cannot be More than Completed Date'", Mark(page, "CEFTRIAXONE 1G INJ", Shown(Date.Now.AddHours(-1))))
        StringAssert.Contains("'Cannot Mark, Double Verification Required'", Mark(page, "HEPARIN 5000 IU INJ", Shown(Date.Now.AddHours(-1))))
        StringAssert.Contains("'Date  Already Marked'", Mark(page, "PARACETAMOL 500MG TAB", Shown(marked)))
    End Sub

    <Test>
    Public Sub SaveStoresThePendingDosesAsTheSignedInNurseOnce()
        AddOrder(db, ipNo, 1, "IT1", "PARACETAMOL 500MG TAB")
        AddOrder(db, ipNo, 2, "IT2", "ONDANSETRON 4MG INJ", sos:="Y")
        Dim page As Browser = Browser.Nurse(PagePath())
        ' The remark holds a quote and must be stored with one quote, as given by the signed-in
        ' nurse under code N001.
        Mark(page, "PARACETAMOL 500MG TAB", Shown(Date.Now.AddMinutes(-2)), "txtTestremarks", "patient's food", "chkOmit", "on")
        Mark(page, "ONDANSETRON 4MG INJ", Shown(Date.Now.AddMinutes(-1)))
        StringAssert.Contains("ShowSuccess();", page.Click("btSave"))
        Assert.AreEqual("IT1|Y|patient's food|asha|N001;IT2|N||asha|N001", Scalar(db, "SELECT GROUP_CONCAT(ItCode || '|' || Omit || '|' || GivenRemarks || '|' || " &
                                                                          "GivenBy || '|' || UserCode, ';') FROM (SELECT * FROM DrugGiven WHERE IpNo = @p0 ORDER BY ItCode)", ipNo))
        ' After the save, the pending dose shows as given.
        CollectionAssert.AreEqual({"Y"}, page.Values(page.Row("PARACETAMOL 500MG TAB") & "rptr_MedMarking$", "hdnItemMedGiven"))
        ' Nothing is left pending, so a second save is refused.
        StringAssert.Contains("'There is no data to save'", page.Click("btSave"))
    End Sub

    <Test>
    Public Sub StopAsksThenStopsTheMedicine()
        AddOrder(db, ipNo, 1, "IT1", "PARACETAMOL 500MG TAB")
        AddDose(1, "IT1", Date.Now.AddHours(-1))
        AddOrder(db, ipNo, 2, "IT2", "ST. JOHN'S WORT 300MG TAB")
        AddDose(2, "IT2", Date.Now.AddHours(-1))
        Dim page As Browser = Browser.Nurse(PagePath())
        StringAssert.Contains("UserMsgBox('Do you want to stop the Medicine ST. JOHN\u0027S WORT 300MG TAB')", page.Click(page.Name(page.Row("ST. JOHN'S WORT 300MG TAB"), "ListingEdit")))
        StringAssert.Contains("UserMsgBox('Do you want to stop the Medicine PARACETAMOL 500MG TAB')", page.Click(page.Name(page.Row("PARACETAMOL 500MG TAB"), "ListingEdit")))
        StringAssert.Contains("Drug Stopped", page.Click("MsgButton"))
        StringAssert.DoesNotContain("PARACETAMOL", page.Html)
        Dim finished As String = Shown(Date.Parse(Scalar(db, "SELECT FinishTime FROM DrugOrder WHERE IpNo = @p0", ipNo)))
        page.Click("rdBtn_Completed")
        Dim row As String = page.Row("PARACETAMOL 500MG TAB")
        ' Under the Completed filter, the stopped order shows its finish date and has neither a
        ' stop nor a mark button.
        CollectionAssert.AreEqual({finished}, page.Values(row, "hdnItemFinDate"))
        Assert.IsEmpty(page.Name(row, "ListingEdit") & page.Name(row, "MarkingBtn"))
    End Sub

    <Test>
    Public Sub DoubleVerifiedDoseIsSavedAsSuch()
        AddOrder(db, ipNo, 1, "IT1", "HEPARIN 5000 IU INJ", dblVerif:="Y")
        Dim page As Browser = Browser.Nurse(PagePath())
        ' Ticking double verification and filling the checker fields is refused until the second
        ' user has been authenticated by the page method.
        StringAssert.Contains("'Cannot Mark, Double Verification Required'", Mark(page, "HEPARIN 5000 IU INJ", Shown(Date.Now.AddMinutes(-2)), "chkDblVerif", "on", "hdnDblVerifiedChecker", "Y", "hdnDblVerifiedUser", "N002"))
        ' The page method answers in XML with the second user's code and Auth Y.
        StringAssert.IsMatch("<UserCode>N002</UserCode>\s*<Auth>Y</Auth>", page.DoubleVerify("bina", "bina123"))
        Mark(page, "HEPARIN 5000 IU INJ", Shown(Date.Now.AddMinutes(-1)), "chkDblVerif", "on", "hdnDblVerifiedChecker", "Y", "hdnDblVerifiedUser", "N002")
        page.Click("btSave")
        ' The dose is stored with DoubleVerified "Y" and the second user's code.
        Assert.AreEqual("Y|N002", Scalar(db, "SELECT DoubleVerified || '|' || DoubleVerifiedUser FROM DrugGiven WHERE IpNo = @p0", ipNo))
        StringAssert.Contains("title='Double Verified'", page.Html)
    End Sub

    <Test>
    Public Sub DoubleVerificationRefusesAWrongPasswordTheSignedInNurseAndAUserWithoutPermission()
        Dim page As Browser = Browser.Nurse(PagePath())
        ' Three refusals: a wrong password, the signed-in nurse verifying herself, and a user
        ' without the double-verify permission.
        StringAssert.Contains("<ErrMsg>Invalid User</ErrMsg>", page.DoubleVerify("bina", "wrong"))
        StringAssert.Contains("<ErrMsg>SignedIn In User cannot Authenticate</ErrMsg>", page.DoubleVerify("asha", "asha123"))
        StringAssert.Contains("<ErrMsg>Permission Denied</ErrMsg>", page.DoubleVerify("cyril", "cyril123"))
    End Sub

    <Test>
    Public Sub MarkingOnlyViewHidesStoppingAndShowsMarkOnEveryRow()
        AddOrder(db, ipNo, 1, "IT1", "PARACETAMOL 500MG TAB")
        AddOrder(db, ipNo, 2, "IT2", "ONDANSETRON 4MG INJ")
        AddDose(1, "IT1", Date.Now.AddHours(-1))
        ' HideFinish=Y removes the Completed filter and the stop buttons.
        Dim page As Browser = Browser.Nurse(PagePath("&HideFinish=Y"))
        StringAssert.DoesNotContain("rdBtn_Completed", page.Html)
        StringAssert.DoesNotContain("ListingEdit", page.Html)
        ' Both rows get a mark button, the order with a stored dose as well as the one without.
        Assert.AreEqual(2, Regex.Matches(page.Html, "class='BtnMarkRow").Count)
    End Sub

End Class
