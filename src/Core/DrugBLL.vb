Namespace Cylaza.Mediware.CAS.Core

    Public Class DrugBLL

        ''' <summary>A saved dose g belongs to the drug order o that has its admission, serial numbers and item.</summary>
        Private Const DoseOfOrder As String = "g.IpNo = o.IpNo AND g.PdcSlNo = o.PdcSlNo AND g.MultiDoseSlno = o.MultiDoseSlno " &
                                              "AND g.ItCode = o.ItCode AND g.ExternalCode = o.ExternalCode "

        ''' <summary>The order's item as the page names it: an external medicine by its external code, as text.</summary>
        Private Const ItemCodeOfOrder As String = "CASE WHEN o.ExternalCode > 0 THEN CAST(o.ExternalCode AS TEXT) ELSE o.ItCode END AS IT_CODE, "

        ''' <summary>
        ''' The admission's drug orders at the outlet. ALL: every order; PRESENT: those not stopped; COMPLETE: the stopped ones;
        ''' SOS, ONETIME, HIGHRISK: those not stopped that are SOS, once only, or need double verification.
        ''' </summary>
        Public Function GetPatDrugGivenDoctorSingleEntry(ByVal outletCode As String, ByVal ipNo As String, ByVal filter As String) As DataTable
            Dim dt As DataTable = Query(
                "SELECT o.IpNo AS IP_NO, " & ItemCodeOfOrder &
                "o.ItemName AS ITC_DESC, o.ExternalCode AS EMN_CODE, o.PdcSlNo AS PDC_SLNO, o.MultiDoseSlno AS PDN_MultiDoseSlno, " &
                "o.PdcDrSlno AS PdcDrSlno, o.DoCode AS DoCode, o.Dosage AS PDC_DOSAGE, o.Dose AS PDN_DOSAGE, o.Sos AS PDC_SOS, " &
                "o.OnceOnly AS PTC_ONCEONLY, o.DblVerifReq AS DblVerifReqed, o.OpnKey AS OpnKey, o.ReqQty AS PtReqQty, o.Category AS category, " &
                "o.ScheduledTime AS PTD_DATE, IFNULL(o.StopTime, '') AS StopTime, IFNULL(o.FinishTime, '') AS FinishTime, " &
                "o.RequestDate AS PDD_DATE, o.RequestDate AS reqdate, p.PatientName AS PTC_PTNAME, a.BedNo AS BDC_NO, " &
                "COUNT(g.GivenId) AS MarkCount, IFNULL(MAX(g.GivenTime), '') AS GivenTime, " &
                "CASE WHEN COUNT(g.GivenId) > 0 THEN 'Y' ELSE 'N' END AS PTC_GIVEN, 'N' AS DblVerifChk, '' AS DblVerifUserCode " &
                "FROM DrugOrder o JOIN Admission a ON a.IpNo = o.IpNo JOIN Patient p ON p.PatientNo = a.PatientNo " &
                "LEFT JOIN DrugGiven g ON " & DoseOfOrder &
                "WHERE o.OutletCode = @p0 AND o.IpNo = @p1 AND (@p2 = 'ALL' OR (@p2 = 'COMPLETE' AND o.FinishTime IS NOT NULL) " &
                "OR (o.FinishTime IS NULL AND (@p2 = 'PRESENT' OR (@p2 = 'SOS' AND o.Sos = 'Y') " &
                "OR (@p2 = 'ONETIME' AND o.OnceOnly = 'Y') OR (@p2 = 'HIGHRISK' AND o.DblVerifReq = 'Y')))) " &
                "GROUP BY o.IpNo, o.PdcSlNo, o.MultiDoseSlno, o.ItCode, o.ExternalCode ORDER BY o.PdcSlNo, o.MultiDoseSlno",
                outletCode, ipNo, filter)
            ShowDates(dt, "PTD_DATE", "StopTime", "FinishTime", "PDD_DATE", "GivenTime")
            Return dt
        End Function

        ''' <summary>The saved doses of one order, oldest first; externalYN Y finds the item by its external code.</summary>
        Public Function GetPatDrugGivenNurseSingleEntry(ByVal outletCode As String, ByVal ipNo As String, ByVal itCode As String, ByVal pdcSlNo As String,
                                                        ByVal ptdDate As Date, ByVal multiDoseSlno As String, ByVal externalYN As String) As DataTable
            Dim dt As DataTable = Query(
                "SELECT o.ItemName AS ITC_DESC, " & ItemCodeOfOrder &
                "g.ExternalCode AS EMN_CODE, g.PdcSlNo AS PDC_SLNO, g.MultiDoseSlno AS PDN_MultiDoseSlno, g.GivenTime AS GivenTime, 'Y' AS PTC_GIVEN, " &
                "g.DoCode AS DoCode, g.PdnDosage AS PDN_DOSAGE, g.Sos AS PDC_SOS, g.OnceOnly AS PTC_ONCEONLY, g.OpnKey AS OpnKey, " &
                "g.ScheduledTime AS PTD_DATE, g.ReqQty AS PtReqQty, o.DblVerifReq AS DblVerifReqed, g.DoubleVerified AS DblVerifChk, " &
                "g.DoubleVerifiedUser AS DblVerifUserCode, IFNULL(o.StopTime, '') AS StopTime, " &
                "CASE WHEN g.IsTestDose = 1 THEN 'True' ELSE 'False' END AS IsTestDose, g.TestDoseRemark AS TestRemark, g.Omit AS Omit, " &
                "g.GivenRemarks AS GIVENREMARKS, CASE WHEN g.Omit = 'Y' THEN g.GivenTime ELSE '' END AS omittedTime " &
                "FROM DrugGiven g JOIN DrugOrder o ON " & DoseOfOrder &
                "WHERE o.OutletCode = @p0 AND g.IpNo = @p1 AND g.PdcSlNo = @p3 AND g.ScheduledTime = @p4 AND g.MultiDoseSlno = @p5 " &
                "AND CASE WHEN @p6 = 'Y' THEN g.ExternalCode = CAST(@p2 AS INTEGER) ELSE g.ItCode = @p2 END ORDER BY g.GivenTime",
                outletCode, ipNo, itCode, pdcSlNo, ptdDate, multiDoseSlno, externalYN)
            ShowDates(dt, "GivenTime", "PTD_DATE", "StopTime", "omittedTime")
            Return dt
        End Function

        ''' <summary>Stores every dose in one transaction: True when all are stored, False (and none stored) when one fails.</summary>
        Public Function SaveDrugMarkForSingleEntry(ByVal doses As List(Of PatDrugGivenDto)) As Boolean
            Using cn As SqliteConnection = Connect(), tr As SqliteTransaction = cn.BeginTransaction()
                Try
                    For Each dose As PatDrugGivenDto In doses
                        With dose
                            NewCommand(cn, "INSERT INTO DrugGiven (IpNo, PdcSlNo, PdcDrSlno, MultiDoseSlno, ItCode, ExternalCode, ScheduledTime, GivenTime, " &
                                       "PdnDosage, PdcDosage, DoCode, Sos, OnceOnly, OpnKey, ReqQty, PtcGiven, GivenBy, UserCode, ScheduleFrom, HoCode, " &
                                       "DoubleVerified, DoubleVerifiedUser, IsTestDose, TestDoseRemark, GivenRemarks, Omit) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, " &
                                       "@p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25)",
                                       { .IpNo, .PdcSlNo, .PdcDrSlno, .MultiDoseSlno, .ItCode, .ExternalMedicineCode, .PtdDate, .PtdGivTime,
                                         .PdnDosage, .PdcDosage, .DoCode, .PdcSOS, .PtcOnceOnly, .PtnOpnKey, .PtnReqQty, .PtcGiven, .PtcGivenBy, .UserCode,
                                         .PtcSchedulFrm, .MultiHospitalCode, .PtcDoubleVerified, .PtcDoubleVerifiedUser, .IsTestDose, Unquoted(.TestDoseRemark),
                                         Unquoted(.GivenRemarks), .sOmit}).ExecuteNonQuery()
                        End With
                    Next
                    tr.Commit()
                    Return True
                Catch ex As SqliteException
                    tr.Rollback()
                    Return False
                End Try
            End Using
        End Function

        ''' <summary>The page hands remarks with their quotes doubled, as SQL text; here they go as parameters.</summary>
        Private Shared Function Unquoted(ByVal remark As String) As String
            Return remark.Replace("''", "'")
        End Function

        ''' <summary>Sets the order's finish time to now: True when an order not yet stopped was stopped.</summary>
        Public Function StopDrugGiven(ByVal ipNo As String, ByVal pdcSlNo As String, ByVal itCode As String, ByVal multiDoseSlNo As String, ByVal externalYN As String,
                                      ByVal stopRemarks As String, ByVal stoppedBy As String, ByVal stopReason As Integer) As Boolean
            Return Execute("UPDATE DrugOrder SET FinishTime = @p0 WHERE FinishTime IS NULL AND IpNo = @p1 AND PdcSlNo = @p2 AND MultiDoseSlno = @p3 " &
                           "AND CASE WHEN @p4 = 'Y' THEN ExternalCode = CAST(@p5 AS INTEGER) ELSE ItCode = @p5 END",
                           Date.Now, ipNo, pdcSlNo, multiDoseSlNo, externalYN, itCode) > 0
        End Function

        ''' <summary>The hospital's time for nurses to mark a drug, as text; empty when none is set.</summary>
        Public Function CheckNursesTimeToMarkDrug(ByVal hoCode As String) As String
            Dim dt As DataTable = Query("SELECT IFNULL(NursesTimeToMarkDrug, '') FROM HospitalSetting WHERE HoCode = @p0", hoCode)
            Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString())
        End Function

        ''' <summary>Whether the user may double-verify a high-risk drug.</summary>
        Public Function ChkUserPermission(ByVal userCode As String) As Boolean
            Return Query("SELECT 1 FROM UserProfile WHERE UserCode = @p0 AND CanDoubleVerify = 'Y'", userCode).Rows.Count > 0
        End Function

    End Class

End Namespace
