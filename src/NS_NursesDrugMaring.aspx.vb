Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.Services
Imports System.Drawing
Imports Cylaza.Mediware.CAS.Core
Imports System.Globalization
Imports System.Data
Imports System.Reflection

''' <summary>
''' Runs a nurse's medication-marking screen for one inpatient. The page header is filled from the
''' admission record, and an outer repeater lists prescribed drug rows picked by a filter; each row
''' holds an inner repeater of recorded administrations plus a footer where a new dose time is
''' entered. Item-level values travel in hidden inputs: FillRptrDrugMarking copies them into each
''' inner footer, RptrMarked_ItemCommand reads the footer back, checks it and rebinds the inner rows
''' with the new entry appended, and Save later collects every inner row flagged 'N' and sends them
''' to DrugBLL in one call. Double verification is checked against a Session value set by the
''' GetDVUserAuth page method. Stopping a drug takes two postbacks: rptr_DrugMarking_ItemCommand
''' stores the row's keys in hidden fields, and MsgButton_Click acts on them when that button posts
''' back.
''' </summary>
Public Class NS_NursesDrugMaring
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents hdnBedCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnInpatNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents updprog As Global.System.Web.UI.UpdateProgress
    Protected WithEvents hdnrow As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' hdnActionState and the hdnFin* fields below carry the StopMed target across postbacks.
    ''' rptr_DrugMarking_ItemCommand writes them before showing the confirm box, and MsgButton_Click
    ''' reads them. The stop is carried out only while this field holds 'StopMed'.
    ''' </summary>
    Protected WithEvents hdnActionState As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFinIpNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFinItCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFinPdcSlNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFinMultiDoseSlNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFinExternalItCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divLbl_pId As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_PatientName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_Doctor As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_IpNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_AdmitDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_NursingStation As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_RoomType As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_Room As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_BedNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_patInfo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents rdBtn_ListAll As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents rdBtn_OneTime As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents rdBtn_SOS As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents rdBtn_Present As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents rdBtn_Completed As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents rdBtn_highRisk As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents rptr_DrugMarking As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents divMedicationCount As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents MsgButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents UpdatePanelIntakeOutputEntry As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' One helper instance per page request, used for the session check, client-script
    ''' registration, date conversion into DTO fields and exception logging.
    ''' </summary>
    Dim _genFun As New GenFunction

    ''' <summary>
    ''' Fills the patient header from the first row InPatientBLL returns for the IpNo value. The
    ''' Pt_No and IpNo labels come straight from the query string. Any exception is logged and
    ''' swallowed, leaving the header partly filled; this includes an empty result table when
    ''' Rows(0) is read.
    ''' </summary>
    Private Sub LoadInPatientInfo()
        Try
            Dim objBLL As New InPatientBLL
            Dim dt As DataTable

            ' Request(...) looks in the query string, form, cookies and server variables, but the
            ' values are then read from Request.QueryString, so IpNo and Pt_No are expected in the
            ' query string.
            If Request("IpNo") IsNot Nothing Then
                dt = objBLL.GetInPatientInfo(Request.QueryString("IpNo").ToString())
                divLbl_pId.InnerText = Request.QueryString("Pt_No").ToString()
                divLbl_IpNo.InnerText = Request.QueryString("IpNo").ToString()

                ' The admission date is rendered day/month/year with a 12-hour clock and an AM/PM
                ' marker.
                divLbl_AdmitDate.InnerText = _genFun.GetDateString(dt.Rows(0)("AdmitDate"), "dd/MM/yyyy hh:mm:ss tt")

                ' Builds 'gender/ ' followed only by the non-null, nonzero age parts. For example,
                ' Gender 'F', YearAge 0, MonthAge 7 and DayAge 12 give '<span>F/ 7M 12D</span>': a
                ' zero unit drops out rather than showing as 0.
                Dim sAge As String = "<span>"
                sAge = sAge & dt.Rows(0)("Gender") + "/ "
                If ((Not IsDBNull(dt.Rows(0)("YearAge")) AndAlso dt.Rows(0)("YearAge") > 0)) Then
                    sAge = sAge & dt.Rows(0)("YearAge").ToString & "Y "
                End If
                If ((Not IsDBNull(dt.Rows(0)("MonthAge")) AndAlso dt.Rows(0)("MonthAge") > 0)) Then
                    sAge = sAge & dt.Rows(0)("MonthAge").ToString & "M "
                End If
                If ((Not IsDBNull(dt.Rows(0)("DayAge")) AndAlso dt.Rows(0)("DayAge") > 0)) Then
                    sAge = sAge & dt.Rows(0)("DayAge").ToString & "D"
                End If
                sAge = sAge & "</span>"

                ' Double dots in the stored name collapse to one before proper-casing. The age
                ' markup follows a comma, which is why InnerHtml is used here while the other
                ' labels use InnerText.
                divLbl_PatientName.InnerHtml = StrConv(dt.Rows(0)("PatientName").ToString().Replace("..", "."), vbProperCase) & "&nbsp;,&nbsp;" & "  " & "<span>" & sAge & "</span>"

                If (IsDBNull(dt.Rows(0)("NursingStation")) = False) Then
                    divLbl_NursingStation.InnerText = dt.Rows(0)("NursingStation")
                End If
                If (IsDBNull(dt.Rows(0)("BedNo")) = False) Then
                    divLbl_BedNo.InnerText = dt.Rows(0)("BedNo")
                End If

                divLbl_RoomType.InnerText = dt.Rows(0)("RoomType")

                If (IsDBNull(dt.Rows(0)("BedCode")) = False) Then
                    hdnBedCode.Value = dt.Rows(0)("BedCode")
                End If
                If (IsDBNull(dt.Rows(0)("RMC_DESC")) = False) Then
                    Div_Room.InnerText = dt.Rows(0)("RMC_DESC")
                Else
                    Div_Room.InnerText = ""
                End If
                If (IsDBNull(dt.Rows(0)("DoctorName")) = False) Then
                    div_Doctor.InnerText = "Dr. " + dt.Rows(0)("DoctorName")
                End If
            Else
                ' Without an IpNo the whole patient block is hidden rather than shown empty.
                div_patInfo.Style.Add("Display", "none")
            End If
        Catch ex As Exception
            ' The error is logged with the method name and the raw URL; nothing is shown to the
            ' user.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Binds the outer medication list for the given filter code ('ALL', 'PRESENT', 'ONETIME',
    ''' 'SOS', 'HIGHRISK' or 'COMPLETE' from the callers). Then, for each bound row, it loads the
    ''' nurse administration entries into that row's inner repeater and seeds the repeater's footer.
    ''' It must run after any rebinding of rptr_DrugMarking, because a fresh list gets its inner
    ''' rows and footer values only here.
    ''' </summary>
    Private Sub FillRptrDrugMarking(ByVal _Filter As String)
        Dim objBll As New DrugBLL
        Dim dt As DataTable
        Dim _ndtPatDrugGiven As DataTable
        Dim _dtGiven As DataTable
        ' The outlet code is taken from Session and trimmed. A missing OutletCode session value
        ' throws here before anything is bound, and this method has no Try to catch it.
        dt = objBll.GetPatDrugGivenDoctorSingleEntry(Session("OutletCode").ToString().Trim, Request("IpNo"), _Filter)
        ' For every filter except ALL, the rows are cut down to at most two per IT_CODE, so each
        ' item shows its latest orders rather than its full history.
        If _Filter <> "ALL" Then
            Dim _NonDupDT = dt.DefaultView.ToTable(True, "IT_CODE")
            _ndtPatDrugGiven = dt.Clone()

            For Each dr As DataRow In _NonDupDT.Rows

                ' With three or more rows for a code, the rows are sorted by reqdate newest first
                ' and the second-newest is imported before the newest. For example, rows from day
                ' 1, 2 and 3 import day 2 then day 3, and day 1 is dropped.
                If dt.Select("IT_CODE='" & dr("IT_CODE") & "'").Count >= 3 Then
                    Dim dr_newDoseRow As DataRow()
                    dr_newDoseRow = dt.Select("IT_CODE='" & dr("IT_CODE") & "'", "reqdate desc")
                    If dr_newDoseRow.Length > 1 Then
                        _ndtPatDrugGiven.ImportRow(dr_newDoseRow(1))
                    End If
                    _ndtPatDrugGiven.ImportRow(dr_newDoseRow(0))
                Else
                    Dim dr_newDoseRow As DataRow()
                    ' With one or two rows no sort is applied: two rows keep their original table
                    ' order, and a single row is kept alone.
                    dr_newDoseRow = dt.Select("IT_CODE='" & dr("IT_CODE") & "'")
                    If dr_newDoseRow.Length > 1 Then
                        _ndtPatDrugGiven.ImportRow(dr_newDoseRow(0))
                        _ndtPatDrugGiven.ImportRow(dr_newDoseRow(1))
                    Else
                        _ndtPatDrugGiven.ImportRow(dr_newDoseRow(0))
                    End If

                End If
            Next
            rptr_DrugMarking.DataSource = _ndtPatDrugGiven
            rptr_DrugMarking.DataBind()
        Else
            rptr_DrugMarking.DataSource = dt
            rptr_DrugMarking.DataBind()

        End If
        ' The count panel follows the number of bound outer items, so an empty filter result hides
        ' it.
        If rptr_DrugMarking.Items.Count > 0 Then

            divMedicationCount.Visible = True
        Else
            divMedicationCount.Visible = False
        End If
        Dim _rptrMedMarking As Repeater
        Dim _ItCode, _ItName As String
        Dim _PatDrgCode As String
        Dim _pdcDoCode As String
        Dim _PdcDosage As String
        Dim _MultiDoseSlno As String
        Dim _OnceOnly As String
        Dim _PtdOpnKey As String
        Dim _PtdDate As String
        Dim _DblVerifReqed, _DblVerifChked, _DblVerifUserCode As String
        Dim _StopTime, _FinMedDate As String
        Dim _SOS, _GivenTime As String
        Dim _ExternalMed As Long
        ' For each outer row: read the item-level hidden fields, fetch that item's administration
        ' entries, bind the inner repeater and copy the item values into its footer.
        For i As Integer = 0 To rptr_DrugMarking.Items.Count - 1
            _rptrMedMarking = CType(rptr_DrugMarking.Items(i).FindControl("rptr_MedMarking"), Repeater)
            _ItName = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemItemName"), HtmlInputHidden).Value
            _ItCode = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemItemCode"), HtmlInputHidden).Value
            ' Val yields 0 for an empty or non-numeric value. Any code above 0 marks the row as an
            ' external medicine, and the nurse query below then receives 'Y'.
            _ExternalMed = Val(CType(rptr_DrugMarking.Items(i).FindControl("hdnExternalItemMedicineCode"), HtmlInputHidden).Value)
            _PatDrgCode = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemPatDrgCode"), HtmlInputHidden).Value
            _MultiDoseSlno = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemMultiDoseSlno"), HtmlInputHidden).Value
            Dim _ReqQty As String = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemReqQty"), HtmlInputHidden).Value

            _GivenTime = CType(rptr_DrugMarking.Items(i).FindControl("hdnGivenDateTime"), HtmlInputHidden).Value
            _pdcDoCode = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemDoCode"), HtmlInputHidden).Value
            _PdcDosage = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemDosage"), HtmlInputHidden).Value
            _SOS = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemSOS"), HtmlInputHidden).Value
            _OnceOnly = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemOnceOnly"), HtmlInputHidden).Value
            _PtdOpnKey = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemOpnKey"), HtmlInputHidden).Value
            _PtdDate = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemPtdDate"), HtmlInputHidden).Value
            _DblVerifReqed = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemDblVerifReq"), HtmlInputHidden).Value
            _DblVerifChked = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemDblVerified"), HtmlInputHidden).Value
            _DblVerifUserCode = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemDblVerifiedUser"), HtmlInputHidden).Value
            _StopTime = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemStopTime"), HtmlInputHidden).Value
            _FinMedDate = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemFinDate"), HtmlInputHidden).Value
            ' hdnItemPtdDate is parsed with British day-first order: the first field is the day
            ' and the second the month. A value in another order, or an empty one, throws here,
            ' leaving the page partly bound.
            Dim _PtdDateFormat As DateTimeFormatInfo = CultureInfo.CreateSpecificCulture("en-GB").DateTimeFormat
            Dim _ActualDate As Date = Convert.ToDateTime(_PtdDate, _PtdDateFormat)
            Dim _MedCategory As String = CType(rptr_DrugMarking.Items(i).FindControl("hdnMedcategory"), HtmlInputHidden).Value
            ' Inner entries are keyed by outlet, IpNo, item code, prescription serial, scheduled
            ' date and multi-dose serial. Two outer rows for the same item but with different
            ' schedules therefore each get their own history.
            _dtGiven = objBll.GetPatDrugGivenNurseSingleEntry(Session("OutletCode").ToString().Trim, Request("IpNo"), _ItCode, _PatDrgCode, _ActualDate, _MultiDoseSlno, If(_ExternalMed > 0, "Y", "N"))
            _rptrMedMarking.DataSource = _dtGiven
            _rptrMedMarking.DataBind()
            ' The last control of the inner repeater is taken as its footer, and its first child
            ' is the FindControl root. The DataBind just above recreates the footer, so these
            ' hidden values must be written after binding. RptrMarked_ItemCommand reads them back
            ' when a dose is marked.
            With _rptrMedMarking.Controls(_rptrMedMarking.Controls.Count - 1).Controls(0)
                CType(.FindControl("hdnItemName"), HtmlInputHidden).Value = _ItName
                CType(.FindControl("hdnItemCode"), HtmlInputHidden).Value = _ItCode
                CType(.FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value = _ExternalMed
                CType(.FindControl("hdnPatDrgSlNo"), HtmlInputHidden).Value = _PatDrgCode
                CType(.FindControl("hdnMultiDoseSlno"), HtmlInputHidden).Value = _MultiDoseSlno
                CType(.FindControl("hdnQtyToGive"), HtmlInputHidden).Value = _ReqQty


                CType(.FindControl("hdnDoCode"), HtmlInputHidden).Value = _pdcDoCode
                CType(.FindControl("hdnDosage"), HtmlInputHidden).Value = _PdcDosage
                CType(.FindControl("hdnSOS"), HtmlInputHidden).Value = _SOS
                CType(.FindControl("hdnOnceOnly"), HtmlInputHidden).Value = _OnceOnly
                CType(.FindControl("hdnOpnKey"), HtmlInputHidden).Value = _PtdOpnKey
                CType(.FindControl("hdnPtdDate"), HtmlInputHidden).Value = _PtdDate
                CType(.FindControl("hdnDblVerifReq"), HtmlInputHidden).Value = _DblVerifReqed
                CType(.FindControl("hdnDblVerifiedChecker"), HtmlInputHidden).Value = _DblVerifChked
                CType(.FindControl("hdnDblVerifiedUser"), HtmlInputHidden).Value = _DblVerifUserCode

                CType(.FindControl("hdnFinMed"), HtmlInputHidden).Value = _FinMedDate
                CType(.FindControl("hdnStopTime"), HtmlInputHidden).Value = _StopTime



                ' The double-verification checkbox is offered only on items flagged 'Y'.
                If _DblVerifReqed = "Y" Then
                    CType(.FindControl("chkDblVerif"), HtmlInputCheckBox).Visible = True
                Else
                    CType(.FindControl("chkDblVerif"), HtmlInputCheckBox).Visible = False
                End If

                Dim stopTimeStr As DateTime = DateTime.Now
                If Not String.IsNullOrEmpty(_FinMedDate) Then
                    _genFun.ConvertToDate(_FinMedDate, stopTimeStr, "dd/MM/yyyy hh:mm:ss tt")
                End If
                CType(.FindControl("hdnFooterCategory"), HtmlInputHidden).Value = _MedCategory
                ' A non-empty finish date means the medication is finished. The time box, mark
                ' button and verification checkbox are hidden so no new dose can be entered, and a
                ' script hides the test-dose panel.
                If Not String.IsNullOrEmpty(_FinMedDate) Then
                    CType(.FindControl("txtMedMarkDateTime"), HtmlInputText).Visible = False
                    CType(.FindControl("MarkingBtn"), ImageButton).Visible = False
                    CType(.FindControl("chkDblVerif"), HtmlInputCheckBox).Visible = False
                    _genFun.RunScript(Me, "$('#divtestdose').hide();", True)

                End If


            End With

        Next

    End Sub
    ''' <summary>
    ''' Gathers every inner row whose hdnItemMedGiven is 'N', across all outer items, into
    ''' PatDrugGivenDto objects and saves them in one DrugBLL call. It returns True only when at
    ''' least one row was collected and the BLL reports success. Otherwise a client warning or error
    ''' is queued and False is returned, which stops btSave_Click from reloading the list.
    ''' </summary>
    Private Function Save() As Boolean

        Try
            Dim objBLL As New DrugBLL(), _GivenTime, _DblVerifReq, _DblVerifChked, _DblVerifUserCode, _PdcSOS, _ItCode, _IpNo, _DoCode, _PdnDosage, _PdcDosage, _OnceOnly, _PtdOpnKey, _PtdDate, _PdcSlNo, _PdcDrSlNo, _MultiDoseSlNo As String, _ExternalMed As Long, _GivenDose As PatDrugGivenDto
            Dim _rptrMed As Repeater

            Dim _PtDrugGivenList As New List(Of PatDrugGivenDto)
            For i As Integer = 0 To rptr_DrugMarking.Items.Count - 1

                _rptrMed = CType(rptr_DrugMarking.Items(i).FindControl("rptr_MedMarking"), Repeater)
                _IpNo = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemIpNo"), HtmlInputHidden).Value
                _ItCode = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemItemCode"), HtmlInputHidden).Value
                _ExternalMed = Val(CType(rptr_DrugMarking.Items(i).FindControl("hdnExternalItemMedicineCode"), HtmlInputHidden).Value)
                _PdcSlNo = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemPatDrgCode"), HtmlInputHidden).Value
                Dim _ReqQty As String = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemReqQty"), HtmlInputHidden).Value
                _DoCode = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemDoCode"), HtmlInputHidden).Value
                _PdnDosage = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemDosage"), HtmlInputHidden).Value
                _PdcDosage = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemPDCDosage"), HtmlInputHidden).Value
                _PdcSOS = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemSOS"), HtmlInputHidden).Value
                _OnceOnly = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemOnceOnly"), HtmlInputHidden).Value
                _PtdOpnKey = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemOpnKey"), HtmlInputHidden).Value
                _PtdDate = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemPtdDate"), HtmlInputHidden).Value
                _DblVerifReq = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemDblVerifReq"), HtmlInputHidden).Value
                _PdcDrSlNo = CType(rptr_DrugMarking.Items(i).FindControl("hdnPdcDrSlNo"), HtmlInputHidden).Value
                _MultiDoseSlNo = CType(rptr_DrugMarking.Items(i).FindControl("hdnItemMultiDoseSlno"), HtmlInputHidden).Value

                ' The item-level values read above are shared by every pending entry of that item.
                ' Only the given time, verification, omit flag and remarks come from the inner
                ' row.
                For j As Integer = 0 To _rptrMed.Items.Count - 1

                    ' Only rows whose trimmed flag is exactly 'N' are saved; any other value,
                    ' including a lowercase 'n', is skipped.
                    If CType(_rptrMed.Items(j).FindControl("hdnItemMedGiven"), HtmlInputHidden).Value.Trim = "N" Then
                        _GivenTime = CType(_rptrMed.Items(j).FindControl("hdnGivenDateTime"), HtmlInputHidden).Value
                        _DblVerifChked = CType(_rptrMed.Items(j).FindControl("hdnItemDblVerified"), HtmlInputHidden).Value
                        _DblVerifUserCode = CType(_rptrMed.Items(j).FindControl("hdnItemDblVerifiedUser"), HtmlInputHidden).Value

                        _GivenDose = New PatDrugGivenDto()
                        _GivenDose.sOmit = CType(_rptrMed.Items(j).FindControl("hdnOmit"), HtmlInputHidden).Value
                        ' Times are converted with the same 12-hour day/month/year pattern used to
                        ' prefill the marking time box.
                        _genFun.ConvertToDate(_GivenTime, _GivenDose.PtdGivTime, "dd/MM/yyyy hh:mm:ss tt")
                        _GivenDose.IpNo = _IpNo
                        _GivenDose.PdcSlNo = _PdcSlNo
                        _genFun.ConvertToDate(_PtdDate, _GivenDose.PtdDate, "dd/MM/yyyy hh:mm:ss tt")

                        _GivenDose.PdnDosage = _PdnDosage
                        _GivenDose.PdcDosage = _PdcDosage

                        ' External medicines are saved with an empty item code plus their external
                        ' code. Internal ones keep their item code, and ExternalMedicineCode is
                        ' still set: 0 when the hidden value was empty or non-numeric.
                        If _ExternalMed > 0 Then
                            _GivenDose.ItCode = ""
                            _GivenDose.ExternalMedicineCode = _ExternalMed
                        Else
                            _GivenDose.ItCode = _ItCode
                            _GivenDose.ExternalMedicineCode = _ExternalMed
                        End If
                        _GivenDose.PtcGiven = "N"
                        ' The giver, user and hospital come from Session, not from the form.
                        _GivenDose.PtcGivenBy = Session("UserName")
                        _GivenDose.UserCode = Session("UserCode")
                        _GivenDose.DoCode = _DoCode
                        _GivenDose.PdcSOS = _PdcSOS
                        _GivenDose.PtcOnceOnly = _OnceOnly
                        _GivenDose.PtnOpnKey = _PtdOpnKey

                        _GivenDose.PtcDoubleVerified = _DblVerifChked
                        _GivenDose.PtcDoubleVerifiedUser = _DblVerifUserCode
                        ' Val turns an empty or malformed quantity into 0 instead of throwing.
                        _GivenDose.PtnReqQty = Val(_ReqQty)
                        _GivenDose.PtcSchedulFrm = "N"
                        _GivenDose.PdcDrSlno = _PdcDrSlNo
                        _GivenDose.MultiDoseSlno = _MultiDoseSlNo
                        _GivenDose.MultiHospitalCode = Session("HoCode")

                        ' The test-dose flag decides which remark field carries text; the other
                        ' one is blanked. Single quotes in the remark are doubled.
                        If CType(_rptrMed.Items(j).FindControl("hdnIstestdose"), HtmlInputHidden).Value = "True" Then
                            _GivenDose.IsTestDose = True
                            _GivenDose.TestDoseRemark = CType(_rptrMed.Items(j).FindControl("hdnTestRemark"), HtmlInputHidden).Value.Replace("'", "''")
                            _GivenDose.GivenRemarks = ""
                        Else
                            _GivenDose.IsTestDose = False
                            _GivenDose.TestDoseRemark = ""
                            _GivenDose.GivenRemarks = CType(_rptrMed.Items(j).FindControl("hdnGivenRemarks"), HtmlInputHidden).Value.Replace("'", "''")
                        End If


                        _PtDrugGivenList.Add(_GivenDose)
                    End If
                Next

            Next
            ' An empty list means no pending entries were found. The user gets a warning and no
            ' BLL call is made.
            If _PtDrugGivenList.Count = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','There is no data to save')", False)
                Return False
            End If
            If objBLL.SaveDrugMarkForSingleEntry(_PtDrugGivenList) = False Then
                _genFun.RunScript(Me, "ShowError('Error','Error While Saving')", False)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ' Any exception, such as a bad date string or a failed control cast, gets the same
            ' generic message as a failed save and is logged.
            _genFun.RunScript(Me, "ShowError('Error','Error While Saving')", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Show Message
    ''' </summary>
    ''' <param name="sMessage"></param>
    ''' <remarks></remarks>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        ' Builds one jQuery script for #divMessage. An empty message clears and hides the element.
        ' Otherwise the script sets its HTML and shows it, and when bAutoHide is True it fades out
        ' after 4000 ms.
        Dim sScript As String
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');" & "$('#divMessage').show();"
            If bAutoHide Then
                sScript &= "$('#divMessage').delay(4000).fadeOut('slow');"
            End If
        End If
        ' The key joins the current second with a Rnd value so that several blocks registered in
        ' one request get different keys. RegisterClientScriptBlock ignores a repeated type and
        ' key pair.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sScript, True)
    End Sub
    ''' <summary>
    ''' The session check runs on every request before anything else. Only the first load fills the
    ''' header and binds the PRESENT list; postbacks rely on view state and on the handlers that
    ''' rebind.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        _genFun.CheckSession()
        If IsPostBack = False Then
            LoadInPatientInfo()
            FillRptrDrugMarking("PRESENT")
            rdBtn_Present.Checked = True
        End If
        ' These scripts are registered on every request, postbacks included, so the client re-runs
        ' them after each round trip.
        _genFun.RunScript(Me, "SetTimePicker()", False)
        _genFun.RunScript(Me, "ShowLastOpenedRow()", False)
        ' HideFinish=Y in the request hides the Completed filter. rptr_DrugMarking_ItemDataBound
        ' uses the same flag to hide each row's ListingEdit button.
        If Request("HideFinish") = "Y" Then
            rdBtn_Completed.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Handles only the 'StopMed' command. It finds the outer row whose hdnRowSlno matches the
    ''' command argument, stores that row's keys in the page hidden fields and opens the confirm
    ''' box. Nothing is stopped here; MsgButton_Click does that on the next postback. Other command
    ''' names fall through and do nothing.
    ''' </summary>
    Protected Sub rptr_DrugMarking_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptr_DrugMarking.ItemCommand
        Try
            Dim _commandName As String = e.CommandName
            Select Case _commandName
                Case "StopMed"
                    Dim _RowCode As String = e.CommandArgument
                    Dim _rowSlno, _IpNo, _ItCode, _PdcSlNo, _NameDisp, _MultiDoseSlNo As String
                    Dim _ExternalMed As Long

                    ' Both values are trimmed before comparing. The loop exits at the first match,
                    ' so a repeated serial would only ever target the first such row.
                    For iCount As Integer = 0 To rptr_DrugMarking.Items.Count - 1
                        _rowSlno = CType(rptr_DrugMarking.Items(iCount).FindControl("hdnRowSlno"), HtmlInputHidden).Value
                        If _rowSlno.Trim = _RowCode.Trim Then
                            _IpNo = CType(rptr_DrugMarking.Items(iCount).FindControl("hdnItemIpNo"), HtmlInputHidden).Value
                            _ItCode = CType(rptr_DrugMarking.Items(iCount).FindControl("hdnItemItemCode"), HtmlInputHidden).Value
                            _ExternalMed = Val(CType(rptr_DrugMarking.Items(iCount).FindControl("hdnExternalItemMedicineCode"), HtmlInputHidden).Value)
                            _PdcSlNo = CType(rptr_DrugMarking.Items(iCount).FindControl("hdnItemPatDrgCode"), HtmlInputHidden).Value
                            _NameDisp = CType(rptr_DrugMarking.Items(iCount).FindControl("hdnItemItemName"), HtmlInputHidden).Value
                            _MultiDoseSlNo = CType(rptr_DrugMarking.Items(iCount).FindControl("hdnItemMultiDoseSlno"), HtmlInputHidden).Value
                            hdnFinIpNo.Value = _IpNo
                            hdnFinItCode.Value = _ItCode
                            hdnFinPdcSlNo.Value = _PdcSlNo
                            hdnFinMultiDoseSlNo.Value = _MultiDoseSlNo
                            ' The external code is stored as its Val result, so an empty value
                            ' comes back as '0' and MsgButton_Click treats the drug as internal.
                            hdnFinExternalItCode.Value = _ExternalMed
                            hdnActionState.Value = "StopMed"
                            ' The drug name is JavaScript-string encoded before it goes inside the
                            ' quoted script argument, so a quote or backslash in the name stays
                            ' inside the literal.
                            _genFun.RunScript(Me, "UserMsgBox('Do you want to stop the Medicine " + HttpUtility.JavaScriptStringEncode(_NameDisp) + "')", False)
                            Exit Sub
                        End If
                    Next
            End Select

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
    ''' <summary>
    ''' ItemCreated runs for every outer item, both during binding and when items are rebuilt from
    ''' view state on postback. Wiring the nested repeater's handlers here is therefore what lets
    ''' RptrMarked_ItemCommand and RptrMarked_ItemDataBound fire. The nested repeaters are not
    ''' declared WithEvents, so they get no handlers any other way.
    ''' </summary>
    Protected Sub rptr_DrugMarking_ItemCreated(sender As Object, e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptr_DrugMarking.ItemCreated

        Dim rptrMarked As Repeater
        rptrMarked = e.Item.FindControl("rptr_MedMarking")
        If rptrMarked IsNot Nothing Then
            AddHandler rptrMarked.ItemDataBound, AddressOf RptrMarked_ItemDataBound
            AddHandler rptrMarked.ItemCommand, AddressOf RptrMarked_ItemCommand
        End If
    End Sub

    ''' <summary>
    ''' Handles the 'MarkRow' command from an inner footer. It checks the entered time against now,
    ''' the scheduled time, the stop time and the double-verification state. It then rebuilds the
    ''' inner rows from their hidden fields, appends the new entry and rebinds. Nothing is written
    ''' to the database; the appended row waits in the page until Save runs. A failed check queues a
    ''' warning and leaves the repeater unchanged.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Globalization", "CA1304:SpecifyCultureInfo", MessageId:="System.Convert.ToDateTime(System.String,System.IFormatProvider)")> _
    Public Sub RptrMarked_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs)

        Try
            Dim objBLL As New DrugBLL
            Dim _NursesTimeToMarkDrug As String = objBLL.CheckNursesTimeToMarkDrug(Session("HoCode"))
            Dim _rptrMarked As Repeater
            Dim _dtMarked As DataTable

            Dim _GivenTime, _GivenFlag, _DblVerifReq, _DblVerifChked, _DblVerifUserCode, _StopTime As String
            Dim _StopDateTime As DateTime
            Dim _MarkTime As DateTime
            Dim _CurTime As DateTime = Date.Now
            Dim _ItName, _ItCode, _PdcSlNo As String
            Dim _MultiDoseSlno, _DoCode, _PdcDosage, _PdcSOS, _OnceOnly, _PtdOpnKey, _PtdDate, _QtyToGive As String
            Dim _ExternalMed As Long
            Dim _IsTestDose As Boolean
            Dim _TestDoseRemark As String = ""
            Dim _OmitMed As String = ""
            Dim _GivenRemark As String = ""
            Dim _SchTime As DateTime
            _rptrMarked = CType(source, Repeater)
            ' Every column is an untyped string column filled from hidden fields, because a
            ' repeater has no data source on postback and must be rebuilt from what its items
            ' hold. Column lookups by name ignore case, so 'GivenRemarks' below finds the
            ' GIVENREMARKS column.
            _dtMarked = New DataTable

            _dtMarked.Columns.Add("ITC_DESC")
            _dtMarked.Columns.Add("IT_CODE")
            _dtMarked.Columns.Add("EMN_CODE")
            _dtMarked.Columns.Add("PDC_SLNO")
            _dtMarked.Columns.Add("PDN_MultiDoseSlno")
            _dtMarked.Columns.Add("GivenTime")
            _dtMarked.Columns.Add("PTC_GIVEN")
            _dtMarked.Columns.Add("DoCode")
            _dtMarked.Columns.Add("PDN_DOSAGE")
            _dtMarked.Columns.Add("PDC_SOS")
            _dtMarked.Columns.Add("PTC_ONCEONLY")
            _dtMarked.Columns.Add("OpnKey")
            _dtMarked.Columns.Add("PTD_DATE")
            _dtMarked.Columns.Add("PtReqQty")
            _dtMarked.Columns.Add("DblVerifReqed")
            _dtMarked.Columns.Add("DblVerifChk")
            _dtMarked.Columns.Add("DblVerifUserCode")
            _dtMarked.Columns.Add("StopTime")
            _dtMarked.Columns.Add("IsTestDose")
            _dtMarked.Columns.Add("TestRemark")
            _dtMarked.Columns.Add("Omit")
            _dtMarked.Columns.Add("GIVENREMARKS")
            _dtMarked.Columns.Add("OmittedTime")
            Select Case e.CommandName
                Case "MarkRow"
                    ' Footer values were seeded by FillRptrDrugMarking or by the previous MarkRow
                    ' rebind. An empty time box stops the command here, before any parsing.
                    With _rptrMarked.Controls(_rptrMarked.Controls.Count - 1).Controls(0)
                        If String.IsNullOrEmpty(CType(.FindControl("txtMedMarkDateTime"), HtmlInputText).Value) Then
                            _genFun.RunScript(Me, "ShowError('Warning','Enter Date Time')", False)
                            Exit Sub
                        End If
                        _QtyToGive = CType(.FindControl("hdnQtyToGive"), HtmlInputHidden).Value
                        _GivenTime = CType(.FindControl("txtMedMarkDateTime"), HtmlInputText).Value
                        Dim _GivenDF As DateTimeFormatInfo = CultureInfo.CreateSpecificCulture("en-GB").DateTimeFormat
                        ' The entered time and the scheduled hdnPtdDate are both parsed in British
                        ' day-first order, matching how the time box is prefilled. An unparseable
                        ' value throws and reaches the Catch, which shows the exception message.
                        _MarkTime = Convert.ToDateTime(_GivenTime, _GivenDF)
                        _ItName = CType(.FindControl("hdnItemName"), HtmlInputHidden).Value
                        _ItCode = CType(.FindControl("hdnItemCode"), HtmlInputHidden).Value
                        _ExternalMed = Val(CType(.FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value)
                        _PdcSlNo = CType(.FindControl("hdnPatDrgSlNo"), HtmlInputHidden).Value
                        _MultiDoseSlno = CType(.FindControl("hdnMultiDoseSlno"), HtmlInputHidden).Value
                        _GivenFlag = CType(.FindControl("hdnGiven"), HtmlInputHidden).Value
                        _DoCode = CType(.FindControl("hdnDoCode"), HtmlInputHidden).Value
                        _PdcDosage = CType(.FindControl("hdnDosage"), HtmlInputHidden).Value
                        _PdcSOS = CType(.FindControl("hdnSOS"), HtmlInputHidden).Value
                        _OnceOnly = CType(.FindControl("hdnOnceOnly"), HtmlInputHidden).Value
                        _PtdOpnKey = CType(.FindControl("hdnOpnKey"), HtmlInputHidden).Value
                        _PtdDate = CType(.FindControl("hdnPtdDate"), HtmlInputHidden).Value
                        _SchTime = Convert.ToDateTime(_PtdDate, _GivenDF)
                        _StopTime = CType(.FindControl("hdnStopTime"), HtmlInputHidden).Value

                        ' The stop time is parsed only when present. Otherwise _StopDateTime keeps
                        ' its default and the stop-time check below is skipped.
                        If Not String.IsNullOrEmpty(_StopTime) Then
                            _StopDateTime = Convert.ToDateTime(_StopTime, _GivenDF)
                        End If
                        _DblVerifReq = CType(.FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                        _DblVerifChked = CType(.FindControl("hdnDblVerifiedChecker"), HtmlInputHidden).Value
                        _DblVerifUserCode = CType(.FindControl("hdnDblVerifiedUser"), HtmlInputHidden).Value

                        ' The single remarks box feeds the test-dose remark when the test-dose box
                        ' is ticked, and the given remark otherwise; the other stays empty.
                        If CType(.FindControl("chkTestDose"), HtmlInputCheckBox).Checked = True Then
                            _IsTestDose = True
                            _TestDoseRemark = CType(.FindControl("txtTestremarks"), HtmlInputText).Value
                        Else
                            _IsTestDose = False
                            _GivenRemark = CType(.FindControl("txtTestremarks"), HtmlInputText).Value
                        End If
                        ' Omit is recorded as 'Y' or 'N' from the checkbox.
                        _OmitMed = If(CType(.FindControl("chkOmit"), HtmlInputCheckBox).Checked, "Y", "N")

                    End With
                    ' Checks run in order and the first failure wins. The time must not be in the
                    ' future, must be strictly after the scheduled time, must not be after a set
                    ' stop time, and double verification must be done. For example, with 08:00
                    ' scheduled, marking 08:00 is refused and 08:01 passes this step.
                    If _MarkTime > _CurTime Then
                        _genFun.RunScript(Me, "ShowError('Warning','Mark Date Exceeds Current Date')", False)
                        Exit Sub
                    ElseIf _MarkTime <= _SchTime Then
                        _genFun.RunScript(Me, "ShowError('Warning','Mark Date Cannot Be Less Than or Equal to Scheduled Date')", False)
                        Exit Sub
                    ElseIf (Not String.IsNullOrEmpty(_StopTime)) AndAlso (_MarkTime > _StopDateTime) Then
                        _genFun.RunScript(Me, "ShowError('Warning','Mark Date Cannot be More than Completed Date')", False)
                        Exit Sub
                    ElseIf _DblVerifReq = "Y" And Not (_DblVerifChked = "Y" And _DblVerifUserCode <> "" And _DblVerifUserCode = Session("DblVerifiedUser")) Then
                        _genFun.RunScript(Me, "ShowError('Warning','Cannot Mark, Double Verification Required')", False)
                        Exit Sub
                    End If
                    ' Existing inner rows are copied into _dtMarked. Any row whose given time
                    ' equals the new mark time aborts the whole mark with 'Date Already Marked';
                    ' rows with an empty given time are not compared.
                    For j As Integer = 0 To _rptrMarked.Items.Count - 1

                        Dim _dtrnew As DataRow
                        _dtrnew = _dtMarked.NewRow()
                        _dtrnew("ITC_DESC") = CType(_rptrMarked.Items(j).FindControl("hdnItemItemName"), HtmlInputHidden).Value
                        _dtrnew("IT_CODE") = CType(_rptrMarked.Items(j).FindControl("hdnItemItemCode"), HtmlInputHidden).Value
                        _dtrnew("EMN_CODE") = CType(_rptrMarked.Items(j).FindControl("hdnExternalItemMedicineCode"), HtmlInputHidden).Value
                        _dtrnew("PDC_SLNO") = CType(_rptrMarked.Items(j).FindControl("hdnItemPatDrgCode"), HtmlInputHidden).Value
                        _dtrnew("PDN_MultiDoseSlno") = CType(_rptrMarked.Items(j).FindControl("hdnItemMultiDoseSlno"), HtmlInputHidden).Value
                        _dtrnew("GivenTime") = CType(_rptrMarked.Items(j).FindControl("hdnGivenDateTime"), HtmlInputHidden).Value
                        _dtrnew("PTC_GIVEN") = CType(_rptrMarked.Items(j).FindControl("hdnItemMedGiven"), HtmlInputHidden).Value
                        _dtrnew("DoCode") = CType(_rptrMarked.Items(j).FindControl("hdnItemDoCode"), HtmlInputHidden).Value
                        _dtrnew("PDN_DOSAGE") = CType(_rptrMarked.Items(j).FindControl("hdnItemDosage"), HtmlInputHidden).Value
                        _dtrnew("PDC_SOS") = CType(_rptrMarked.Items(j).FindControl("hdnItemSOS"), HtmlInputHidden).Value
                        _dtrnew("PTC_ONCEONLY") = CType(_rptrMarked.Items(j).FindControl("hdnItemOnceOnly"), HtmlInputHidden).Value
                        _dtrnew("OpnKey") = CType(_rptrMarked.Items(j).FindControl("hdnItemOpnKey"), HtmlInputHidden).Value
                        _dtrnew("PTD_DATE") = CType(_rptrMarked.Items(j).FindControl("hdnItemPtdDate"), HtmlInputHidden).Value
                        _dtrnew("PtReqQty") = CType(_rptrMarked.Items(j).FindControl("hdnItemReqQty"), HtmlInputHidden).Value
                        _dtrnew("DblVerifReqed") = CType(_rptrMarked.Items(j).FindControl("hdnItemDblVerifReq"), HtmlInputHidden).Value
                        _dtrnew("DblVerifChk") = CType(_rptrMarked.Items(j).FindControl("hdnItemDblVerified"), HtmlInputHidden).Value
                        _dtrnew("DblVerifUserCode") = CType(_rptrMarked.Items(j).FindControl("hdnItemDblVerifiedUser"), HtmlInputHidden).Value
                        _dtrnew("StopTime") = CType(_rptrMarked.Items(j).FindControl("hdnItemStopTime"), HtmlInputHidden).Value
                        _dtrnew("IsTestDose") = CType(_rptrMarked.Items(j).FindControl("hdnIstestdose"), HtmlInputHidden).Value
                        _dtrnew("TestRemark") = CType(_rptrMarked.Items(j).FindControl("hdnTestRemark"), HtmlInputHidden).Value
                        _dtrnew("Omit") = CType(_rptrMarked.Items(j).FindControl("hdnOmit"), HtmlInputHidden).Value

                        _dtrnew("GivenRemarks") = CType(_rptrMarked.Items(j).FindControl("hdnGivenRemarks"), HtmlInputHidden).Value
                        _dtrnew("OmittedTime") = CType(_rptrMarked.Items(j).FindControl("hdnOmittedTime"), HtmlInputHidden).Value

                        _dtMarked.Rows.Add(_dtrnew)
                        Dim _dateFormatinfo As DateTimeFormatInfo = CultureInfo.CreateSpecificCulture("en-GB").DateTimeFormat
                        ' After both values are parsed the same way, the comparison is exact to
                        ' the second, so the same minute with different seconds is not treated as
                        ' a duplicate.
                        If CType(_rptrMarked.Items(j).FindControl("hdnGivenDateTime"), HtmlInputHidden).Value.Trim <> "" Then
                            If _MarkTime = Convert.ToDateTime(CType(_rptrMarked.Items(j).FindControl("hdnGivenDateTime"), HtmlInputHidden).Value, _dateFormatinfo) Then
                                _genFun.RunScript(Me, "ShowError('Error','Date  Already Marked')", False)
                                Exit Sub
                            End If
                        End If


                    Next
                    ' The new entry is appended last, built from the footer values; its entered
                    ' time also fills OmittedTime.
                    Dim _dtrnew2 As DataRow
                    _dtrnew2 = _dtMarked.NewRow()
                    _dtrnew2("ITC_DESC") = _ItName
                    _dtrnew2("IT_CODE") = _ItCode
                    _dtrnew2("EMN_CODE") = _ExternalMed
                    _dtrnew2("PDC_SLNO") = _PdcSlNo
                    _dtrnew2("PDN_MultiDoseSlno") = _MultiDoseSlno
                    _dtrnew2("GivenTime") = _GivenTime
                    _dtrnew2("PTC_GIVEN") = _GivenFlag
                    _dtrnew2("DoCode") = _DoCode
                    _dtrnew2("PDN_DOSAGE") = _PdcDosage
                    _dtrnew2("PDC_SOS") = _PdcSOS
                    _dtrnew2("PTC_ONCEONLY") = _OnceOnly
                    _dtrnew2("OpnKey") = _PtdOpnKey
                    _dtrnew2("PTD_DATE") = _PtdDate
                    _dtrnew2("PtReqQty") = _QtyToGive
                    _dtrnew2("DblVerifReqed") = _DblVerifReq
                    _dtrnew2("DblVerifChk") = _DblVerifChked
                    _dtrnew2("DblVerifUserCode") = _DblVerifUserCode
                    _dtrnew2("StopTime") = _StopTime
                    _dtrnew2("IsTestDose") = _IsTestDose
                    _dtrnew2("TestRemark") = _TestDoseRemark
                    _dtrnew2("Omit") = _OmitMed
                    _dtrnew2("GivenRemarks") = _GivenRemark
                    _dtrnew2("OmittedTime") = _GivenTime
                    _dtMarked.Rows.Add(_dtrnew2)

                    ' Rebinding replaces the inner items with the old rows plus the new one, which
                    ' is how the pending entry reaches Save. It also recreates the footer and
                    ' empties its fields.
                    _rptrMarked.DataSource = _dtMarked
                    _rptrMarked.DataBind()
                    ' The footer is reseeded so that another mark on the same item works. The time
                    ' box is prefilled with the current time in 12-hour day/month/year form, using
                    ' the invariant culture so the marker is 'AM' or 'PM'.
                    With _rptrMarked.Controls(_rptrMarked.Controls.Count - 1).Controls(0)
                        CType(.FindControl("hdnItemName"), HtmlInputHidden).Value = _ItName
                        CType(.FindControl("hdnQtyToGive"), HtmlInputHidden).Value = _QtyToGive
                        CType(.FindControl("txtMedMarkDateTime"), HtmlInputText).Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)
                        CType(.FindControl("hdnItemCode"), HtmlInputHidden).Value = _ItCode
                        CType(.FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value = _ExternalMed
                        CType(.FindControl("hdnPatDrgSlNo"), HtmlInputHidden).Value = _PdcSlNo
                        CType(.FindControl("hdnMultiDoseSlno"), HtmlInputHidden).Value = _MultiDoseSlno
                        CType(.FindControl("hdnGiven"), HtmlInputHidden).Value = _GivenFlag
                        CType(.FindControl("hdnDosage"), HtmlInputHidden).Value = _PdcDosage

                        CType(.FindControl("hdnDoCode"), HtmlInputHidden).Value = _DoCode
                        CType(.FindControl("hdnSOS"), HtmlInputHidden).Value = _PdcSOS
                        CType(.FindControl("hdnOnceOnly"), HtmlInputHidden).Value = _OnceOnly
                        CType(.FindControl("hdnOpnKey"), HtmlInputHidden).Value = _PtdOpnKey
                        CType(.FindControl("hdnPtdDate"), HtmlInputHidden).Value = _PtdDate
                        CType(.FindControl("hdnDblVerifReq"), HtmlInputHidden).Value = _DblVerifReq
                        CType(.FindControl("hdnDblVerifiedChecker"), HtmlInputHidden).Value = _DblVerifChked
                        CType(.FindControl("hdnDblVerifiedUser"), HtmlInputHidden).Value = _DblVerifUserCode
                        CType(.FindControl("hdnStopTime"), HtmlInputHidden).Value = _StopTime

                        If _DblVerifReq = "Y" Then
                            CType(.FindControl("chkDblVerif"), HtmlInputCheckBox).Visible = True
                        Else
                            CType(.FindControl("chkDblVerif"), HtmlInputCheckBox).Visible = False
                        End If

                    End With
                    ' Focus moves to the remarks box of the rebuilt footer, ready for the next
                    ' entry.
                    CType(_rptrMarked.Controls(_rptrMarked.Controls.Count - 1).Controls(0).FindControl("txtTestremarks"), HtmlInputText).Focus()

            End Select
            ' This is queued after any command name, not only MarkRow. An early Exit Sub on a
            ' failed check skips it.
            _genFun.RunScript(Me, "ShowLastOpenedRow()", False)
        Catch ex As Exception
            ' Single quotes in the exception text are escaped so the message fits inside the
            ' quoted ShowError argument.
            _genFun.RunScript(Me, "ShowError('Error','" & ex.Message.Replace("'", "\'") & "')", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' For data rows of an inner repeater, a 'True' test-dose flag adds the testdoseselected class
    ''' to divItemTestDose, and any other value hides that div. Header and footer items are skipped.
    ''' </summary>
    Private Sub RptrMarked_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs)
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hdnIstestdose"), HtmlInputHidden).Value = "True" Then
                CType(e.Item.FindControl("divItemTestDose"), HtmlGenericControl).Attributes.Add("class", "testdoseselected")
            Else
                CType(e.Item.FindControl("divItemTestDose"), HtmlGenericControl).Style("display") = "none"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each filter radio rebinds the whole list with its own code. This discards any unsaved
    ''' entries added by MarkRow, because the inner rows are reloaded from the nurse query.
    ''' </summary>
    Protected Sub rdBtn_ListAll_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_ListAll.CheckedChanged
        FillRptrDrugMarking("ALL")
    End Sub
    Protected Sub rdBtn_OneTime_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_OneTime.CheckedChanged
        FillRptrDrugMarking("ONETIME")
    End Sub
    Protected Sub rdBtn_highRisk_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_highRisk.CheckedChanged
        FillRptrDrugMarking("HIGHRISK")
    End Sub
    Protected Sub rdBtn_SOS_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_SOS.CheckedChanged
        FillRptrDrugMarking("SOS")
    End Sub

    Protected Sub rdBtn_Present_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_Present.CheckedChanged
        FillRptrDrugMarking("PRESENT")
    End Sub
    ''' <summary>
    ''' Page-local script registration. With addScriptTag True, the script is wrapped in a jQuery
    ''' document-ready callback. The key combines the current second with Rnd so that registrations
    ''' do not collide.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)

        If addScriptTag = True Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)

    End Sub

    ''' <summary>
    ''' Only a successful Save reloads the list, using the filter code of whichever radio is
    ''' checked; with none checked, the list is left as it is. On failure, Save has already queued
    ''' the error message.
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        If Save() Then
            RunScript("ShowSuccess();")
            If rdBtn_ListAll.Checked = True Then
                FillRptrDrugMarking("ALL")
            ElseIf rdBtn_SOS.Checked = True Then
                FillRptrDrugMarking("SOS")
            ElseIf rdBtn_OneTime.Checked = True Then
                FillRptrDrugMarking("ONETIME")
            ElseIf rdBtn_Present.Checked = True Then
                FillRptrDrugMarking("PRESENT")
            ElseIf rdBtn_highRisk.Checked = True Then
                FillRptrDrugMarking("HIGHRISK")
            ElseIf rdBtn_Completed.Checked = True Then
                FillRptrDrugMarking("COMPLETE")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Get Double Verification User Auth
    ''' </summary>
    ''' <param name="UserName"></param>
    ''' <param name="Pwd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <WebMethod()> _
    Public Shared Function GetDVUserAuth(ByVal UserName As String, ByVal Pwd As String) As String
        ' Page method used for double verification. It checks a second user's credentials and
        ' returns the XML of a one-table DataSet holding a single row of UserCode, Auth ('Y' or
        ' 'N') and ErrMsg. Because it is Shared, it reaches the session through
        ' HttpContext.Current. On success it records the verifier in Session('DblVerifiedUser'),
        ' which RptrMarked_ItemCommand compares with the row's verifier code.
        Dim objBll As New UserProfileBLL
        Dim oUsrProfileDto As UserProfileDto
        Dim oDrugBll As New DrugBLL
        Dim _xml As String

        Dim DS As New DataSet
        Dim dtResult As New DataTable
        dtResult.Columns.Add("UserCode")
        dtResult.Columns.Add("Auth")
        dtResult.Columns.Add("ErrMsg")

        Try
            Dim dtrow As DataRow = dtResult.NewRow()

            oUsrProfileDto = objBll.ValidateUser(UserName, Pwd)
            ' An empty UserCode from ValidateUser counts as failed credentials and is answered
            ' with 'Invalid User'.
            If Not String.IsNullOrEmpty(oUsrProfileDto.UserCode) Then
                Dim _SignedInUser As String
                _SignedInUser = HttpContext.Current.Session("UserCode")
                ' The signed-in user cannot verify their own marking; the codes are compared
                ' trimmed and case-insensitively.
                If _SignedInUser.Trim.ToUpper = oUsrProfileDto.UserCode.Trim.ToUpper Then
                    dtrow("UserCode") = ""
                    dtrow("Auth") = "N"
                    dtrow("ErrMsg") = "SignedIn In User cannot Authenticate"
                Else
                    ' A valid second user still needs ChkUserPermission to pass. Only then is Auth
                    ' 'Y' and the session value set; a refused user leaves any earlier
                    ' DblVerifiedUser value in place.
                    If oDrugBll.ChkUserPermission(oUsrProfileDto.UserCode) Then
                        dtrow("UserCode") = oUsrProfileDto.UserCode
                        dtrow("Auth") = "Y"
                        HttpContext.Current.Session("DblVerifiedUser") = oUsrProfileDto.UserCode
                        dtrow("ErrMsg") = ""
                    Else
                        dtrow("UserCode") = ""
                        dtrow("Auth") = "N"
                        dtrow("ErrMsg") = "Permission Denied"
                    End If
                End If
                dtResult.Rows.Add(dtrow)
                DS.Tables.Add(dtResult)
                _xml = DS.GetXml()
            Else
                dtrow("UserCode") = ""
                dtrow("Auth") = "N"
                dtrow("ErrMsg") = "Invalid User"
                dtResult.Rows.Add(dtrow)
                DS.Tables.Add(dtResult)
                _xml = DS.GetXml()
            End If
        Catch ex As Exception
            ' Any exception becomes an 'N' row carrying the exception message, so the caller gets
            ' XML of the same shape as the other outcomes.
            Dim dtrow As DataRow = dtResult.NewRow()
            dtrow("UserCode") = ""
            dtrow("Auth") = "N"
            dtrow("ErrMsg") = ex.Message
            dtResult.Rows.Add(dtrow)
            DS.Tables.Add(dtResult)
            _xml = DS.GetXml()
        End Try
        Return _xml
    End Function
    ''' <summary>
    ''' Outer data rows that need double verification are shown in red. ListingEdit is hidden on
    ''' finished rows, and on every row when HideFinish=Y is in the request.
    ''' </summary>
    Protected Sub rptr_DrugMarking_ItemDataBound(sender As Object, e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptr_DrugMarking.ItemDataBound

        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hdnItemDblVerifReq"), HtmlInputHidden).Value = "Y" Then
                CType(e.Item.FindControl("tdRow"), HtmlTableRow).Attributes.Add("style", "color:#FF3300")
            End If
            If Not String.IsNullOrEmpty(CType(e.Item.FindControl("hdnItemFinDate"), HtmlInputHidden).Value) Then
                CType(e.Item.FindControl("ListingEdit"), ImageButton).Visible = False
            End If
            If Request("HideFinish") = "Y" Then
                CType(e.Item.FindControl("ListingEdit"), ImageButton).Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Postback of the confirm button. It acts only when hdnActionState is 'StopMed', using the
    ''' keys stored by rptr_DrugMarking_ItemCommand.
    ''' </summary>
    Protected Sub MsgButton_Click(sender As Object, e As EventArgs) Handles MsgButton.Click
        If hdnActionState.Value = "StopMed" Then
            Dim objBll As New DrugBLL
            Dim _IpNo, _ItCode, _PdcSlNo, _MultiDoseSlNo As String
            Dim _ExternalMed As Long
            _IpNo = hdnFinIpNo.Value
            _ItCode = hdnFinItCode.Value
            _PdcSlNo = hdnFinPdcSlNo.Value
            _MultiDoseSlNo = hdnFinMultiDoseSlNo.Value
            _ExternalMed = Val(hdnFinExternalItCode.Value)


            ' The external flag is derived from the stored code as elsewhere: above 0 means 'Y'.
            ' On success the list is reloaded with the PRESENT filter and the radios are reset to
            ' match. A False result changes nothing on the page.
            If objBll.StopDrugGiven(_IpNo, _PdcSlNo, _ItCode, _MultiDoseSlNo, If(_ExternalMed > 0, "Y", "N"), "", "", 0) = True Then
                FillRptrDrugMarking("PRESENT")
                For Each _filter As RadioButton In {rdBtn_ListAll, rdBtn_OneTime, rdBtn_SOS, rdBtn_Completed, rdBtn_highRisk}
                    _filter.Checked = False
                Next
                rdBtn_Present.Checked = True
                ' Auto-hide is on, so the message fades out after 4000 ms.
                ShowMessage("Drug Stopped", True)

            End If
        End If
    End Sub

    ''' <summary>
    ''' COMPLETE is the same filter code btSave_Click uses when this radio is checked.
    ''' </summary>
    Protected Sub rdBtn_Completed_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_Completed.CheckedChanged
        FillRptrDrugMarking("COMPLETE")
    End Sub
End Class
