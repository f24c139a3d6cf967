Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class ns_nursesdrugmaring_aspx
        Inherits Global.NS_NursesDrugMaring
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/NS/NursesDrugMaring.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/NS/NursesDrugMaring.aspx"
                dependencies(1) = "~/NS/NursesDrugMaring.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("Drug Marking"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(Me.__BuildControl__control4())
            parser.AddParsedSubObject(Me.__BuildControl__control5())
            parser.AddParsedSubObject(Me.__BuildControl__control6())
            parser.AddParsedSubObject(Me.__BuildControl__control7())
            parser.AddParsedSubObject(Me.__BuildControl__control8())
            parser.AddParsedSubObject(Me.__BuildControl__control9())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 616, True))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnBedCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnBedCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBedCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnInpatNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnInpatNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnInpatNo"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("<div id=""divLoad"" class=""divLoadStatus"" style=""position: absolute;left: 50%;top: 35%;color:Red;font-weight: bold;"">Processing.. Please Wait...</div>"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlupdprog() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.updprog = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            ctrl.ID = "updprog"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnrow() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnrow = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnrow"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnActionState() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnActionState = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnActionState"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnFinIpNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnFinIpNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFinIpNo"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnFinItCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnFinItCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFinItCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnFinPdcSlNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnFinPdcSlNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFinPdcSlNo"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnFinMultiDoseSlNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnFinMultiDoseSlNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFinMultiDoseSlNo"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnFinExternalItCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnFinExternalItCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFinExternalItCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_pId() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divLbl_pId = ctrl
            ctrl.ID = "divLbl_pId"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divLbl_PatientName = ctrl
            ctrl.ID = "divLbl_PatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          " & vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldiv_Doctor() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.div_Doctor = ctrl
            ctrl.ID = "div_Doctor"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divLbl_IpNo = ctrl
            ctrl.ID = "divLbl_IpNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divLbl_AdmitDate = ctrl
            ctrl.ID = "divLbl_AdmitDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          " & vbCrLf & "                            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_NursingStation() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divLbl_NursingStation = ctrl
            ctrl.ID = "divLbl_NursingStation"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_RoomType() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divLbl_RoomType = ctrl
            ctrl.ID = "divLbl_RoomType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Room() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.Div_Room = ctrl
            ctrl.ID = "Div_Room"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_BedNo() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divLbl_BedNo = ctrl
            ctrl.ID = "divLbl_BedNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldiv_patInfo() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.div_patInfo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_patInfo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "background-color:rgb(240,240,240);box-sizing:border-box;width:100%;color:black;padding:10px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(616, 261, True))
            parser.AddParsedSubObject(Me.__BuildControldivLbl_pId())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Patient Name" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControldivLbl_PatientName())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Doctor" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                         "))
            parser.AddParsedSubObject(Me.__BuildControldiv_Doctor())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(877, 273, True))
            parser.AddParsedSubObject(Me.__BuildControldivLbl_IpNo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                  Admission Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                  "))
            parser.AddParsedSubObject(Me.__BuildControldivLbl_AdmitDate())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1150, 282, True))
            parser.AddParsedSubObject(Me.__BuildControldivLbl_NursingStation())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1432, 278, True))
            parser.AddParsedSubObject(Me.__BuildControldivLbl_RoomType())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                  Room " & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                  "))
            parser.AddParsedSubObject(Me.__BuildControlDiv_Room())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Bed" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControldivLbl_BedNo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrdBtn_ListAll() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.rdBtn_ListAll = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rdBtn_ListAll"
            ctrl.AutoPostBack = True
            ctrl.GroupName = "GridFilter"
            ctrl.Text = "All"
            ctrl.CssClass = "RbtnStyle"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrdBtn_OneTime() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.rdBtn_OneTime = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rdBtn_OneTime"
            ctrl.AutoPostBack = True
            ctrl.GroupName = "GridFilter"
            ctrl.Text = "One Time Only"
            ctrl.CssClass = "RbtnStyle"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrdBtn_SOS() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.rdBtn_SOS = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rdBtn_SOS"
            ctrl.AutoPostBack = True
            ctrl.GroupName = "GridFilter"
            ctrl.Text = "SOS"
            ctrl.CssClass = "RbtnStyle"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrdBtn_Present() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.rdBtn_Present = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rdBtn_Present"
            ctrl.AutoPostBack = True
            ctrl.GroupName = "GridFilter"
            ctrl.Text = "Present"
            ctrl.CssClass = "RbtnStyle"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrdBtn_Completed() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.rdBtn_Completed = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rdBtn_Completed"
            ctrl.AutoPostBack = True
            ctrl.GroupName = "GridFilter"
            ctrl.Text = "Completed"
            ctrl.CssClass = "RbtnStyle"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrdBtn_highRisk() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.rdBtn_highRisk = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rdBtn_highRisk"
            ctrl.AutoPostBack = True
            ctrl.GroupName = "GridFilter"
            ctrl.Text = "High Risk "
            ctrl.CssClass = "RbtnStyle"
            ctrl.ForeColor = System.Drawing.Color.FromArgb(255, 51, 0)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1710, 2509, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemIpNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("IP_NO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemItemCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemItemName"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemPatDrgCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemMultiDoseSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDN_MultiDoseSlno"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGivenDateTime"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("GivenTime"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemMedGiven"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_GIVEN"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDoCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DoCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemPDCDosage"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDC_DOSAGE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDosage"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDN_DOSAGE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemSOS"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDC_SOS"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemOnceOnly"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_ONCEONLY"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemOpnKey"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("OpnKey"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemPtdDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTD_DATE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemReqQty"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PtReqQty"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDblVerifReq"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DblVerifReqed"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDblVerified"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control33
            Return ctrl
        End Function

        Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DblVerifChk"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDblVerifiedUser"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control34
            Return ctrl
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DblVerifUserCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPdcDrSlNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return ctrl
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PdcDrSlno"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRowSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control36
            Return ctrl
        End Function

        Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemStopTime"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
            Return ctrl
        End Function

        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("StopTime"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemFinDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
            Return ctrl
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("FinishTime"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMedcategory"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control39
            Return ctrl
        End Function

        Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("category"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnExternalItemMedicineCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control40
            Return ctrl
        End Function

        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("EMN_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control41
            Return ctrl
        End Function

        Public Sub __DataBind__control41(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control16() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 1%;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control17())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control18())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control19())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control20())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control21())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control22())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control23())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control24())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control25())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control26())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control27())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control28())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control29())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control30())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control31())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control32())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control33())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control34())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control35())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control36())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control37())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control38())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                       "))
            parser.AddParsedSubObject(Me.__BuildControl__control39())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control40())
            parser.AddParsedSubObject(Me.__BuildControl__control41())
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control43
            Return ctrl
        End Function

        Public Sub __DataBind__control43(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PDD_DATE"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 12%;white-space:normal;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control43()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control45() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control45
            Return ctrl
        End Function

        Public Sub __DataBind__control45(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("IP_NO"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control44() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 1%;display:none;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control45()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control47() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control47
            Return ctrl
        End Function

        Public Sub __DataBind__control47(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 1%;display:none;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control47()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control49() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control49
            Return ctrl
        End Function

        Public Sub __DataBind__control49(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("BDC_NO"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control48() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control49()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control51() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control51
            Return ctrl
        End Function

        Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("category"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control50() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control51()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control53() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control53
            Return ctrl
        End Function

        Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control52() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 53%;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control53()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control55() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control55
            Return ctrl
        End Function

        Public Sub __DataBind__control55(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Val(Container.DataItem("PDN_DOSAGE").ToString()), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control54() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control55()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control57() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control57
            Return ctrl
        End Function

        Public Sub __DataBind__control57(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PDC_DOSAGE"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control56() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control57()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control59() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control59
            Return ctrl
        End Function

        Public Sub __DataBind__control59(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PtReqQty"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control58() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;text-align:right;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control59()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control61() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control61
            Return ctrl
        End Function

        Public Sub __DataBind__control61(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("FinishTime"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control60() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsCompletedDate")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control61()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control63() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            ctrl.SetStaticString(2, "                                    " & vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control63
            Return ctrl
        End Function

        Public Sub __DataBind__control63(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("MarkCount") = "0" And Not (Request("HideFinish") = "Y"), "<img src='../Img/add_fd.png' title='Mark' style='width:16px;height:16px' class='BtnMarkRow NewButton'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(IIf(Request("HideFinish") = "Y", "<img src='../Img/add_fd.png' title='Mark' style='width:16px;height:16px' class='BtnMarkRow NewButton'>", ""), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control64() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "~/img/finished-2.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; width: 16px;" & vbCrLf & "                                        height: 16px;")
            ctrl.CommandName = "StopMed"
            ctrl.CssClass = "NewButton listingBtn"
            ctrl.ID = "ListingEdit"
            ctrl.ToolTip = "Completed"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control64
            Return ctrl
        End Function

        Public Sub __DataBinding__control64(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
            target.Visible = CBool(IIf(Container.DataItem("MarkCount") = "0", "False", "True"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control62() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 2%;")
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control63()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            parser.AddParsedSubObject(Me.__BuildControl__control64())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control15(ByVal __ctrl As HtmlTableCellCollection)
            __ctrl.Add(Me.__BuildControl__control16())
            __ctrl.Add(Me.__BuildControl__control42())
            __ctrl.Add(Me.__BuildControl__control44())
            __ctrl.Add(Me.__BuildControl__control46())
            __ctrl.Add(Me.__BuildControl__control48())
            __ctrl.Add(Me.__BuildControl__control50())
            __ctrl.Add(Me.__BuildControl__control52())
            __ctrl.Add(Me.__BuildControl__control54())
            __ctrl.Add(Me.__BuildControl__control56())
            __ctrl.Add(Me.__BuildControl__control58())
            __ctrl.Add(Me.__BuildControl__control60())
            __ctrl.Add(Me.__BuildControl__control62())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As HtmlTableRow
            Dim ctrl As HtmlTableRow = New HtmlTableRow()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "MedRow")
            ctrl.ID = "tdRow"
            Me.__BuildControl__control15(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control66(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4219, 2641, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control68() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                <tr style='cursor: auto;'>" & vbCrLf & "                                                    <td style=""width: 2%;"">" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control68
            Return ctrl
        End Function

        Public Sub __DataBind__control68(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control69() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemItemName"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control69
            Return ctrl
        End Function

        Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control70() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemItemCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control70
            Return ctrl
        End Function

        Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control71() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemPatDrgCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control71
            Return ctrl
        End Function

        Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control72() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemMultiDoseSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control72
            Return ctrl
        End Function

        Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDN_MultiDoseSlno"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control73() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGivenDateTime"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control73
            Return ctrl
        End Function

        Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("GivenTime"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control74() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemMedGiven"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control74
            Return ctrl
        End Function

        Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_GIVEN"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control75() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDoCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control75
            Return ctrl
        End Function

        Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DoCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control76() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDosage"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control76
            Return ctrl
        End Function

        Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDN_DOSAGE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control77() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemSOS"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control77
            Return ctrl
        End Function

        Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PDC_SOS"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control78() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemOnceOnly"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control78
            Return ctrl
        End Function

        Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_ONCEONLY"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control79() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemOpnKey"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control79
            Return ctrl
        End Function

        Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("OpnKey"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control80() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemPtdDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control80
            Return ctrl
        End Function

        Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTD_DATE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control81() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemReqQty"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control81
            Return ctrl
        End Function

        Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PtReqQty"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control82() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDblVerifReq"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control82
            Return ctrl
        End Function

        Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DblVerifReqed"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control83() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDblVerified"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control83
            Return ctrl
        End Function

        Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DblVerifChk"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control84() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemDblVerifiedUser"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control84
            Return ctrl
        End Function

        Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DblVerifUserCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control85() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemStopTime"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control85
            Return ctrl
        End Function

        Public Sub __DataBinding__control85(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("StopTime"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control86() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIstestdose"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control86
            Return ctrl
        End Function

        Public Sub __DataBinding__control86(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("IsTestDose"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control87() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTestRemark"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control87
            Return ctrl
        End Function

        Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("TestRemark"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control88() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnExternalItemMedicineCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control88
            Return ctrl
        End Function

        Public Sub __DataBinding__control88(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("EMN_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control89() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOmit"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control89
            Return ctrl
        End Function

        Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Omit"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control90() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGivenRemarks"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control90
            Return ctrl
        End Function

        Public Sub __DataBinding__control90(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("GIVENREMARKS"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control91() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOmittedTime"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control91
            Return ctrl
        End Function

        Public Sub __DataBinding__control91(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("omittedTime"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control92() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(6, 5)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 30%;white-space:normal;word-break:break-word;"">" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 10%"">" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(2, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style='")
            ctrl.SetStaticString(3, "'>")
            ctrl.SetStaticString(4, "</td>" & vbCrLf & "                                                    <td style=""width: 15%"">" & vbCrLf & "                                                        <label>                                                           " & vbCrLf & "                                                            ")
            ctrl.SetStaticString(5, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td class=""tditemTestDose"">" & vbCrLf & "                                                        " & vbCrLf & "                                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control92
            Return ctrl
        End Function

        Public Sub __DataBind__control92(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PDN_DOSAGE"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, Convert.ToString(IIf(Container.DataItem("Omit").ToString() = "Y", "width: 5%;color:red;", "width: 5%"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(Container.DataItem("Omit").ToString() = "Y", "Omitted", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(Convert.ToString(IIf(Container.DataItem("Omit").ToString() = "Y", Container.DataItem("omittedTime"), Container.DataItem("GivenTime")), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control93() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            ctrl.ID = "divItemTestDose"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "testdose")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            Test Dose"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control94() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 35%;white-space: normal;"">" & vbCrLf & "                                                        <div id=""txtdosageremarks"" style=""width:200px;word-wrap: break-word;"">" & vbCrLf & "                                                            ")
            ctrl.SetStaticString(1, "</div>" & vbCrLf & "                                                        " & vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 2%"">" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(2, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 2%"">" & vbCrLf & "                                                        ")
            ctrl.SetStaticString(3, vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control94
            Return ctrl
        End Function

        Public Sub __DataBind__control94(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(IIf(Container.DataItem("TestRemark").ToString() = "", Container.DataItem("GIVENREMARKS").ToString(), Container.DataItem("TestRemark").ToString()), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, Convert.ToString(IIf(Container.DataItem("DblVerifChk") = "N", "", "<img src='../Img/user3.png' alt='' title='Double Verified' class='' style='padding: 0px;cursor: pointer;'>"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(IIf(Container.DataItem("PTC_GIVEN") = "N", "", "<img src='../Img/ConfirmGreen.png' alt='' title='Drug Given' class='' style='padding: 0px;cursor: pointer;'>"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control67(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control68()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowStart)
            parser.AddParsedSubObject(Me.__BuildControl__control69())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control70())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control71())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control72())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control73())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control74())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control75())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control76())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control77())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control78())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control79())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control80())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control81())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control82())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control83())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control84())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control85())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control86())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control87())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            parser.AddParsedSubObject(Me.__BuildControl__control88())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control89())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control90())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control91())
            parser.AddParsedSubObject(Me.__BuildControl__control92())
            parser.AddParsedSubObject(Me.__BuildControl__control93())
            parser.AddParsedSubObject(Me.__BuildControl__control94())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control96() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemName"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control97() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control98() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPatDrgSlNo"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control99() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMultiDoseSlno"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control100() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGiven"
            ctrl.Value = "N"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control101() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDosage"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control102() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSOS"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control103() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOnceOnly"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control104() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOpnKey"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control105() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPtdDate"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control106() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDoCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control107() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnQtyToGive"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control108() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDblVerifReq"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control109() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnStopTime"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control110() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFinMed"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control111() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnExternalMedicineCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control112() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFooterCategory"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control113() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkOmit"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Omit")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control114() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtMedMarkDateTime"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "classmarkTime")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control114
            Return ctrl
        End Function

        Public Sub __DataBinding__control114(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control115() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkTestDose"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "testcheck")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control116() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTestremarks"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control117() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkDblVerif"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ChkDblVerifClass")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Authenticate")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control118() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDblVerifiedChecker"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control119() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDblVerifiedUser"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control120() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/add_fd.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; width: 16px; height: 16px;")
            ctrl.CommandName = "MarkRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "MarkingBtn"
            ctrl.ToolTip = "Mark"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control95(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <tr>" & vbCrLf & "                                                    <td style=""width: 2%;"">" & vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control96())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control97())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control98())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control99())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control100())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control101())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control102())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control103())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control104())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control105())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control106())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control107())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control108())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control109())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control110())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control111())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                          "))
            parser.AddParsedSubObject(Me.__BuildControl__control112())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6860, 486, True))
            parser.AddParsedSubObject(Me.__BuildControl__control113())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 15%"">" & vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control114())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td class=""tdtestdose"">" & vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control115())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7346, 407, True))
            parser.AddParsedSubObject(Me.__BuildControl__control116())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 2%"">" & vbCrLf & "                                                        "))
            parser.AddParsedSubObject(Me.__BuildControl__control117())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7753, 4343, True))
            parser.AddParsedSubObject(Me.__BuildControl__control118())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control119())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12096, 780, True))
            parser.AddParsedSubObject(Me.__BuildControl__control120())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                                </table>" & vbCrLf & "                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control65() As Repeater
            Dim ctrl As Repeater = New Repeater()
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control66))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control67))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control95))
            ctrl.ID = "rptr_MedMarking"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControl__control14())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12876, 1092, True))
            parser.AddParsedSubObject(Me.__BuildControl__control65())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control121(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrptr_DrugMarking() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.rptr_DrugMarking = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control121))
            ctrl.ID = "rptr_DrugMarking"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivMedicationCount() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divMedicationCount = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divMedicationCount"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: rgb(178, 80, 80); ")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Click on Medicine List to Mark" & vbCrLf & "                            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As Button = New Button()
            Me.btSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btSave"
            ctrl.Text = "Save[Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlMsgButton() As Button
            Dim ctrl As Button = New Button()
            Me.MsgButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MsgButton"
            ctrl.Text = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;  display: none")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                <div id=""SummaryDiv"" style=""width:100%;box-sizing:border-box;margin-top:38px;"">" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControlhdnrow())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControlhdnActionState())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControlhdnFinIpNo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControlhdnFinItCode())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControlhdnFinPdcSlNo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControlhdnFinMultiDoseSlNo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControlhdnFinExternalItCode())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControldiv_patInfo())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13968, 338, True))
            parser.AddParsedSubObject(Me.__BuildControlrdBtn_ListAll())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlrdBtn_OneTime())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlrdBtn_SOS())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlrdBtn_Present())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlrdBtn_Completed())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlrdBtn_highRisk())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & vbCrLf & vbCrLf & "                <div id=""EntryDiv""  style="" overflow-y:hidden;width:100%;box-sizing:border-box;padding:0px;margin-top:1px;"">" & vbCrLf & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlrptr_DrugMarking())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14306, 563, True))
            parser.AddParsedSubObject(Me.__BuildControldivMedicationCount())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14869, 392, True))
            parser.AddParsedSubObject(Me.__BuildControlbtSave())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                 "))
            parser.AddParsedSubObject(Me.__BuildControlMsgButton())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15261, 323, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanelIntakeOutputEntry() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanelIntakeOutputEntry = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            ctrl.ID = "UpdatePanelIntakeOutputEntry"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControlScriptManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""div_pageState"">" & vbCrLf & "            "))
            parser.AddParsedSubObject(Me.__BuildControlhdnBedCode())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            parser.AddParsedSubObject(Me.__BuildControlhdnInpatNo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div class=""TitleDisplay"">" & vbCrLf & "            DRUG MARKING</div>" & vbCrLf & "        <div class=""Clear"">" & vbCrLf & "        </div>" & vbCrLf & "            "))
            parser.AddParsedSubObject(Me.__BuildControlupdprog())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15584, 368, True))
            parser.AddParsedSubObject(Me.__BuildControlUpdatePanelIntakeOutputEntry())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As ns_nursesdrugmaring_aspx)
            Me.InitializeCulture()
            Dim head As HtmlHead = Me.__BuildControl__control2()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(Me.__BuildControlform1())
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            __w.Write(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "<script>" & vbCrLf & vbCrLf & "    function pageLoad(sender, args) {" & vbCrLf & "        AdjustResolution();" & vbCrLf & "        if ('")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("HideFinish")))
            Me.WriteUTF8ResourceString(__w, 15952, 12730, True)
            __w.Write(MsgButton.ClientID)
            Me.WriteUTF8ResourceString(__w, 28682, 4191, True)
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return 700058225
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
