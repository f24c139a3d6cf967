Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One dose of a drug order, as the nurse marks it on the Drug Marking page.
    ''' </summary>
    Public Class PatDrugGivenDto
        Public Property IpNo As String
        ''' <summary>
        ''' IpNo, PdcSlNo, MultiDoseSlno, ItCode and the external code must match the dose's order,
        ''' because every query joins doses to orders on them.
        ''' </summary>
        Public Property PdcSlNo As String
        Public Property PdcDrSlno As String
        Public Property MultiDoseSlno As String
        Public Property ItCode As String
        ''' <summary>
        ''' A value above zero names an external medicine, and lists then show this code in place of
        ''' ItCode.
        ''' </summary>
        Public Property ExternalMedicineCode As Long
        ''' <summary>
        ''' This is stored to the whole second, and the nurse query finds the dose only by an exact
        ''' match on that second.
        ''' </summary>
        Public Property PtdDate As Date
        Public Property PtdGivTime As Date
        Public Property PdnDosage As String
        Public Property PdcDosage As String
        Public Property DoCode As String
        Public Property PdcSOS As String
        Public Property PtcOnceOnly As String
        Public Property PtnOpnKey As String
        Public Property PtnReqQty As Double
        Public Property PtcGiven As String
        Public Property PtcGivenBy As String
        Public Property UserCode As String
        Public Property PtcSchedulFrm As String
        Public Property MultiHospitalCode As String
        Public Property PtcDoubleVerified As String
        Public Property PtcDoubleVerifiedUser As String
        ''' <summary>
        ''' This is read back as the text "True" or "False".
        ''' </summary>
        Public Property IsTestDose As Boolean
        ''' <summary>
        ''' The page sends this remark with its quotes doubled, and the save turns each pair back
        ''' into one quote.
        ''' </summary>
        Public Property TestDoseRemark As String
        Public Property GivenRemarks As String
        ''' <summary>
        ''' When this is "Y", the given time is also shown as omittedTime.
        ''' </summary>
        Public Property sOmit As String
    End Class

End Namespace
