Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class pp_patientlist_aspx
        Inherits Global.PPortal_PatientList
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PP/PatientList.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/PP/PatientList.aspx"
                dependencies(1) = "~/PP/PatientList.aspx.vb"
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

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptmanager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.Scriptmanager1 = ctrl
            ctrl.ID = "Scriptmanager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAddPatient() As HtmlImage
            Dim ctrl As HtmlImage = New HtmlImage()
            Me.AddPatient = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "AddPatient"
            ctrl.Src = "img/AddMemberMessage.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; right: 4%;" & vbCrLf &
                "                    top: 10%; width: 160px; cursor: pointer;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal container As Control)
            Dim parser As IParserAccessor = CType(container, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(15, 14)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                        <div class=""ViewCard"">" & vbCrLf &
                "                            " & vbCrLf &
                "                             <div class=""Item"">" & vbCrLf &
                "                                <div class=""ItemLabel"">" & vbCrLf &
                "                                    Patient ID" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""ItemValue"">" & vbCrLf &
                "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                </div>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                            <div class=""Item"">" & vbCrLf &
                "                                <div class=""ItemLabel"">" & vbCrLf &
                "                                    Patient Name" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""ItemValue"">" & vbCrLf &
                "                                     ")
            ctrl.SetStaticString(2, "                              " & vbCrLf &
                "                                </div>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                          <div class=""Item"">" & vbCrLf &
                "                                <div class=""ItemLabel"">" & vbCrLf &
                "                                    Address" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""ItemValue"">" & vbCrLf &
                "                                    ")
            ctrl.SetStaticString(3, "                                     " & vbCrLf &
                "                                </div>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                           " & vbCrLf &
                "                           <div class=""Item"">" & vbCrLf &
                "                                <div class=""ItemLabel"">" & vbCrLf &
                "                                    DOB" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""ItemValue"">" & vbCrLf &
                "                                    ")
            ctrl.SetStaticString(4, "                                    " & vbCrLf &
                "                                </div>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                            <div class=""Item"">" & vbCrLf &
                "                                <div class=""ItemLabel"">" & vbCrLf &
                "                                    Mobile" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""ItemValue"">" & vbCrLf &
                "                                    ")
            ctrl.SetStaticString(5, vbCrLf & "                                </div>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                            " & vbCrLf &
                "                            <div class=""CardFooter"">&nbsp;" & vbCrLf &
                "                                 <div class=""ItemValue"" style=""float:left"">" & vbCrLf &
                "                                    ")
            ctrl.SetStaticString(6, vbCrLf & "                                </div>" & vbCrLf &
                "                                <div class=""ItemValue"" style=""float:right"">" & vbCrLf &
                "                                         <div id=""DivCloseAppDialog"" data-active='")
            ctrl.SetStaticString(7, "'" & vbCrLf & "                                        data-ptno='")
            ctrl.SetStaticString(8, "' data-ptname='")
            ctrl.SetStaticString(9, "'" & vbCrLf & "                                        data-memberid='")
            ctrl.SetStaticString(10, "' class='")
            ctrl.SetStaticString(11, "'>" & vbCrLf & "                                        ")
            ctrl.SetStaticString(12, vbCrLf & "                                        <img src='")
            ctrl.SetStaticString(13, "'" & vbCrLf & "                                            class=""DelApp"" title='")
            ctrl.SetStaticString(14, "'>" & vbCrLf & "                                    </div>" & vbCrLf &
                "                                </div>   " & vbCrLf &
                "                                 <div class=""ItemValue"" style=""float:right"">" & vbCrLf &
                "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control5
            Return ctrl
        End Function

        Public Sub __DataBinding__control5(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PatientName"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PtAddress"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(DataBinder.Eval(Container.DataItem, "PTD_DOB", "{0:dd/MM/yyyy}"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PTC_MOBILE"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, System.Convert.ToString(IIf(Container.DataItem("PPN_ACTIVE") = 1, "<span class='Legend LGBorder Visit'><b>Active</b></span>", "<span class='Legend LGBorder Cancel'><b>Inactive</b></span>"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PPN_ACTIVE"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(7, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(8, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PatientName"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(9, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PPN_MEMBERSLNO"), System.Globalization.CultureInfo.CurrentCulture)))
            target.SetDataBoundString(10, System.Convert.ToString(IIf(Container.DataItem("PPN_ACTIVE") = 1, "PtCancel ActionButton", "PtCancel ActionButton"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(11, System.Convert.ToString(IIf(Container.DataItem("PPN_ACTIVE") = 1, "Delete", "Activate"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(12, System.Convert.ToString(IIf(Container.DataItem("PPN_ACTIVE") = 1, "img/No.png", "img/Yes.png"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(13, System.Convert.ToString(IIf(Container.DataItem("PPN_ACTIVE") = 1, "Delete Patient From Account", "Activate Patient To the Account"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            ctrl.ID = "divDonorReg"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ActionButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Register as Donor")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "RegisterDonor(this);")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <img src=""img/Donate.png"" alt="""">" & vbCrLf &
                "                                    Donor" & vbCrLf &
                "                                "))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control6
            Return ctrl
        End Function

        Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlGenericControl = CType(sender, HtmlGenericControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            CType(target, IAttributeAccessor).SetAttribute("data-ptno", System.Convert.ToString(Container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture))
            target.Visible = CBool(If(Me.ViewState("DonorAllowed") = "N", "false", If(Container.DataItem("DNC_CODE") = "-1", "true", "false")))
            CType(target, IAttributeAccessor).SetAttribute("data-dnccode", System.Convert.ToString(Container.DataItem("DNC_CODE"), System.Globalization.CultureInfo.CurrentCulture))
            CType(target, IAttributeAccessor).SetAttribute("data-memberid", System.Convert.ToString(Container.DataItem("PPN_MEMBERSLNO"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal container As Control)
            Dim cardLiteral As DataBoundLiteralControl = Me.__BuildControl__control5()
            Dim parser As IParserAccessor = CType(container, IParserAccessor)
            parser.AddParsedSubObject(cardLiteral)
            Dim donorDiv As HtmlGenericControl = Me.__BuildControl__control6()
            parser.AddParsedSubObject(donorDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>                            " & vbCrLf &
                "                            </div>" & vbCrLf &
                "                        </div>                                             " & vbCrLf &
                "                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal container As Control)
            Dim parser As IParserAccessor = CType(container, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("                        " & vbCrLf & "                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptPatients() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.rptPatients = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            ctrl.ID = "rptPatients"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientId() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPatientId = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatientId"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "cssPPText")
            ctrl.Name = "txtPatientId"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtMobile() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtMobile = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "cssPPText")
            ctrl.ID = "txtMobile"
            ctrl.Name = "txtMobile"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Mobile Number")
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblmobileInfo() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblmobileInfo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblmobileInfo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: 12px; color: #E64141;margin-left:0px;" & vbCrLf &
                "                                display: none;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Example: [971XXXXXXXXX]"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtDob() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDob = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "cssPPText")
            ctrl.ID = "txtDob"
            ctrl.Name = "txtDob"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            ctrl.Value = ""
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnValidatePatient() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnValidatePatient = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 40px; width: 85%; margin-top: 10px; display: none; text-transform: capitalize;" & vbCrLf &
                "                                white-space: nowrap;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ActionButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click Here To Validate Patient")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnValidatePatient"
            ctrl.Value = "Validate Patient"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnNewPatients() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnNewPatients = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 40px; width: 85%; margin-top: 10px; display: none;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ActionButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click here to add new patient")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnNewPatients"
            ctrl.Value = "New Patient"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlNewPatiAddDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.NewPatiAddDiv = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "NewPatiAddDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "W30 FLT")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 10px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 712, True))
            Dim newPatientsButton As HtmlInputButton = Me.__BuildControlbtnNewPatients()
            parser.AddParsedSubObject(newPatientsButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivMessage() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divMessage = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divMessage"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: red; margin-top: 7px; display: none;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divMessage")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidptid() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidptid = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidptid"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivPatientID() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivPatientID = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivPatientID"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dp_text2 ")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblPatName() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.lblPatName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblPatName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dp_text2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "white-space: nowrap;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblAddress() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.lblAddress = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblAddress"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dp_text2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblMobile() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.lblMobile = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblMobile"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dp_text2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblAge() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.lblAge = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblAge"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dp_text2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivAddError() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivAddError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivAddError"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: red; display: none;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divMessage")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnAddToAccount() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnAddToAccount = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 26px; font-size: 1em; float: right; display: none;" & vbCrLf &
                "                                    margin-right: 26%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "btnOrangeStyle")
            ctrl.ID = "btnAddToAccount"
            ctrl.Value = "Add Patient to My Account"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpPtID() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.pPtID = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "pPtID"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpPt_Name() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.pPt_Name = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "pPt_Name"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpPt_Mobile() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.pPt_Mobile = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "pPt_Mobile"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpPt_Dob() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.pPt_Dob = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "pPt_Dob"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlppt_Age() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.ppt_Age = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "ppt_Age"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlppt_Email() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.ppt_Email = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "ppt_Email"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHActiveInactive() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("h2")
            Me.HActiveInactive = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "HActiveInactive"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPPtIdCA() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.PPtIdCA = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "PPtIdCA"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPPtName() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.PPtName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "PPtName"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPQuest() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("p")
            Me.PQuest = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "PQuest"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivErrorDelete() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivErrorDelete = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivErrorDelete"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divMessage")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidActiveStatus() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidActiveStatus = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidActiveStatus"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidPtName() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidPtName = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPtName"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidPtIdCA() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidPtIdCA = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPtIdCA"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidMemberID() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidMemberID = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMemberID"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancelPatient() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnCancelPatient = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnCancelPatient"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ActionButton")
            ctrl.Value = "OK"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 24%; height: 23px; cursor: pointer; display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtndummy() As Button
            Dim ctrl As Button = New Button()
            Me.btndummy = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btndummy"
            ctrl.Text = "dummy button"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbTitle() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbTitle = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbTitle"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 31.5%;")
            Dim selectItem As ListItem = Me.__BuildControl__control8()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(selectItem)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientName() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPatientName = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65%;")
            ctrl.MaxLength = 100
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient Name")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "M"
            item.Selected = True
            item.Text = "Male"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "F"
            item.Text = "Female"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "T"
            item.Text = "Transgender"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "O"
            item.Text = "Others"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbGender() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbGender = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbGender"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 31.5%;")
            Dim selectItem As ListItem = Me.__BuildControl__control9()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(selectItem)
            Dim maleItem As ListItem = Me.__BuildControl__control10()
            parser.AddParsedSubObject(maleItem)
            Dim femaleItem As ListItem = Me.__BuildControl__control11()
            parser.AddParsedSubObject(femaleItem)
            Dim transgenderItem As ListItem = Me.__BuildControl__control12()
            parser.AddParsedSubObject(transgenderItem)
            Dim othersItem As ListItem = Me.__BuildControl__control13()
            parser.AddParsedSubObject(othersItem)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtNewDob() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtNewDob = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtNewDob"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtphone() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtphone = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtphone"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            ctrl.MaxLength = 20
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Contact Number")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtNewMobile() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtNewMobile = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtNewMobile"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            ctrl.MaxLength = 25
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Mobile")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtemail() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtemail = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtemail"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65%;")
            ctrl.MaxLength = 70
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "yourmail@domain.com")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtadd1() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtadd1 = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtadd1"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65%;")
            ctrl.MaxLength = 80
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address Line 1")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtadd2() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtadd2 = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtadd2"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65%;")
            ctrl.MaxLength = 40
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address Line 2")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtadd3() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtadd3 = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtadd3"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65%;")
            ctrl.MaxLength = 40
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address Line 3")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtadd4() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtadd4 = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtadd4"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65%;")
            ctrl.MaxLength = 40
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Address Line 4")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtpincode() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtpincode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtpincode"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtvalu")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65%;")
            ctrl.MaxLength = 6
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Pincode")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbCity() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbCity = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbCity"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 66.5%;")
            Dim selectItem As ListItem = Me.__BuildControl__control14()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(selectItem)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbNationality() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbNationality = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbNationality"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 66.5%;")
            Dim selectItem As ListItem = Me.__BuildControl__control15()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(selectItem)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivNewError() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divNewError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divNewError"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: red; display: none; position: absolute; top: 65%;" & vbCrLf &
                "                            left: 5%; width: 85%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divMessage")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnNewPatSave() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnNewPatSave = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnNewPatSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal container As Control)
            Dim parser As IParserAccessor = CType(container, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(712, 317, True))
            Dim addPatientImage As HtmlImage = Me.__BuildControlAddPatient()
            parser.AddParsedSubObject(addPatientImage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1029, 451, True))
            Dim patientsRepeater As Repeater = Me.__BuildControlrptPatients()
            parser.AddParsedSubObject(patientsRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1480, 1026, True))
            Dim patientIdText As HtmlInputText = Me.__BuildControltxtPatientId()
            parser.AddParsedSubObject(patientIdText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""text02"">" & vbCrLf &
                "                                Mobile Number</div>" & vbCrLf &
                "                            "))
            Dim mobileText As HtmlInputText = Me.__BuildControltxtMobile()
            parser.AddParsedSubObject(mobileText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div class=""Clear""></div>" & vbCrLf &
                "                            "))
            Dim mobileInfoLabel As HtmlGenericControl = Me.__BuildControllblmobileInfo()
            parser.AddParsedSubObject(mobileInfoLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2506, 418, True))
            Dim dobText As HtmlInputText = Me.__BuildControltxtDob()
            parser.AddParsedSubObject(dobText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2924, 473, True))
            Dim validateButton As HtmlInputButton = Me.__BuildControlbtnValidatePatient()
            parser.AddParsedSubObject(validateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf &
                "                        <!--- New Patient calling Link --->" & vbCrLf &
                "                        "))
            Dim newPatientDiv As HtmlGenericControl = Me.__BuildControlNewPatiAddDiv()
            parser.AddParsedSubObject(newPatientDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""clear"">" & vbCrLf &
                "                            "))
            Dim messageDiv As HtmlGenericControl = Me.__BuildControldivMessage()
            parser.AddParsedSubObject(messageDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf &
                "                        <div id=""DivValSucs"" style=""display: none;"">" & vbCrLf &
                "                            <h3 style=""opacity: 1;"">" & vbCrLf &
                "                                Patient Validation Success</h3>" & vbCrLf &
                "                            "))
            Dim patientIdHidden As HtmlInputHidden = Me.__BuildControlhidptid()
            parser.AddParsedSubObject(patientIdHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""text_box"">" & vbCrLf &
                "                                <div class=""dp_text"">Patient ID</div>" & vbCrLf &
                "                                "))
            Dim patientIdDiv As HtmlGenericControl = Me.__BuildControlDivPatientID()
            parser.AddParsedSubObject(patientIdDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div class=""clear"">" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""dp_text"">Patient</div>" & vbCrLf &
                "                                "))
            Dim patientNameLabel As HtmlGenericControl = Me.__BuildControllblPatName()
            parser.AddParsedSubObject(patientNameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div class=""clear"">" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""dp_text"">Address</div>" & vbCrLf &
                "                                "))
            Dim addressLabel As HtmlGenericControl = Me.__BuildControllblAddress()
            parser.AddParsedSubObject(addressLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div class=""clear"">" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""dp_text"">Mobile</div>" & vbCrLf &
                "                                "))
            Dim mobileLabel As HtmlGenericControl = Me.__BuildControllblMobile()
            parser.AddParsedSubObject(mobileLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div class=""clear"">" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                                <div class=""dp_text"">Age</div>" & vbCrLf &
                "                                "))
            Dim ageLabel As HtmlGenericControl = Me.__BuildControllblAge()
            parser.AddParsedSubObject(ageLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf &
                "                            <!--text_box-->" & vbCrLf &
                "                            <div class=""clear"">" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                            "))
            Dim addErrorDiv As HtmlGenericControl = Me.__BuildControlDivAddError()
            parser.AddParsedSubObject(addErrorDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3397, 456, True))
            Dim addToAccountButton As HtmlInputButton = Me.__BuildControlbtnAddToAccount()
            parser.AddParsedSubObject(addToAccountButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3853, 675, True))
            Dim ptIdParagraph As HtmlGenericControl = Me.__BuildControlpPtID()
            parser.AddParsedSubObject(ptIdParagraph)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4528, 336, True))
            Dim ptNameParagraph As HtmlGenericControl = Me.__BuildControlpPt_Name()
            parser.AddParsedSubObject(ptNameParagraph)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4864, 337, True))
            Dim ptMobileParagraph As HtmlGenericControl = Me.__BuildControlpPt_Mobile()
            parser.AddParsedSubObject(ptMobileParagraph)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5201, 322, True))
            Dim ptDobParagraph As HtmlGenericControl = Me.__BuildControlpPt_Dob()
            parser.AddParsedSubObject(ptDobParagraph)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5523, 322, True))
            Dim ptAgeParagraph As HtmlGenericControl = Me.__BuildControlppt_Age()
            parser.AddParsedSubObject(ptAgeParagraph)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5845, 352, True))
            Dim ptEmailParagraph As HtmlGenericControl = Me.__BuildControlppt_Email()
            parser.AddParsedSubObject(ptEmailParagraph)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6197, 1271, True))
            Dim activeInactiveHeading As HtmlGenericControl = Me.__BuildControlHActiveInactive()
            parser.AddParsedSubObject(activeInactiveHeading)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7468, 293, True))
            Dim ptIdCaParagraph As HtmlGenericControl = Me.__BuildControlPPtIdCA()
            parser.AddParsedSubObject(ptIdCaParagraph)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7761, 348, True))
            Dim ptNameCaParagraph As HtmlGenericControl = Me.__BuildControlPPtName()
            parser.AddParsedSubObject(ptNameCaParagraph)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8109, 359, True))
            Dim questionParagraph As HtmlGenericControl = Me.__BuildControlPQuest()
            parser.AddParsedSubObject(questionParagraph)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf &
                "                    <div class=""clear"">" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            Dim errorDeleteDiv As HtmlGenericControl = Me.__BuildControlDivErrorDelete()
            parser.AddParsedSubObject(errorDeleteDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""clear"">" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    " & vbCrLf &
                "                    <div class=""yn_btn"" style=""width: 50%; margin-left: 41%;"">" & vbCrLf &
                "                        "))
            Dim activeStatusHidden As HtmlInputHidden = Me.__BuildControlhidActiveStatus()
            parser.AddParsedSubObject(activeStatusHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim ptNameHidden As HtmlInputHidden = Me.__BuildControlhidPtName()
            parser.AddParsedSubObject(ptNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim ptIdCaHidden As HtmlInputHidden = Me.__BuildControlhidPtIdCA()
            parser.AddParsedSubObject(ptIdCaHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim memberIdHidden As HtmlInputHidden = Me.__BuildControlhidMemberID()
            parser.AddParsedSubObject(memberIdHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cancelPatientButton As HtmlInputButton = Me.__BuildControlbtnCancelPatient()
            parser.AddParsedSubObject(cancelPatientButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8468, 577, True))
            Dim dummyButton As Button = Me.__BuildControlbtndummy()
            parser.AddParsedSubObject(dummyButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9045, 601, True))
            Dim titleSelect As HtmlSelect = Me.__BuildControlcmbTitle()
            parser.AddParsedSubObject(titleSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9646, 271, True))
            Dim patientNameText As HtmlInputText = Me.__BuildControltxtPatientName()
            parser.AddParsedSubObject(patientNameText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9917, 273, True))
            Dim genderSelect As HtmlSelect = Me.__BuildControlcmbGender()
            parser.AddParsedSubObject(genderSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10190, 280, True))
            Dim newDobText As HtmlInputText = Me.__BuildControltxtNewDob()
            parser.AddParsedSubObject(newDobText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10470, 272, True))
            Dim phoneText As HtmlInputText = Me.__BuildControltxtphone()
            parser.AddParsedSubObject(phoneText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10742, 273, True))
            Dim newMobileText As HtmlInputText = Me.__BuildControltxtNewMobile()
            parser.AddParsedSubObject(newMobileText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11015, 272, True))
            Dim emailText As HtmlInputText = Me.__BuildControltxtemail()
            parser.AddParsedSubObject(emailText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11287, 274, True))
            Dim address1Text As HtmlInputText = Me.__BuildControltxtadd1()
            parser.AddParsedSubObject(address1Text)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf &
                "                        </tr>" & vbCrLf &
                "                        <tr>" & vbCrLf &
                "                            <td></td>" & vbCrLf &
                "                            <td>" & vbCrLf &
                "                                "))
            Dim address2Text As HtmlInputText = Me.__BuildControltxtadd2()
            parser.AddParsedSubObject(address2Text)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf &
                "                        </tr>" & vbCrLf &
                "                        <tr>" & vbCrLf &
                "                        <td></td>" & vbCrLf &
                "                            <td>" & vbCrLf &
                "                                "))
            Dim address3Text As HtmlInputText = Me.__BuildControltxtadd3()
            parser.AddParsedSubObject(address3Text)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf &
                "                        </tr>" & vbCrLf &
                "                        <tr>" & vbCrLf &
                "                        <td></td>" & vbCrLf &
                "                            <td>" & vbCrLf &
                "                                "))
            Dim address4Text As HtmlInputText = Me.__BuildControltxtadd4()
            parser.AddParsedSubObject(address4Text)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11561, 274, True))
            Dim pincodeText As HtmlInputText = Me.__BuildControltxtpincode()
            parser.AddParsedSubObject(pincodeText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11835, 271, True))
            Dim citySelect As HtmlSelect = Me.__BuildControlcmbCity()
            parser.AddParsedSubObject(citySelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12106, 278, True))
            Dim nationalitySelect As HtmlSelect = Me.__BuildControlcmbNationality()
            parser.AddParsedSubObject(nationalitySelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf &
                "                        </tr>" & vbCrLf &
                "                    </table>" & vbCrLf &
                "                    <div style=""width: 100%;"">" & vbCrLf &
                "                        "))
            Dim newErrorDiv As HtmlGenericControl = Me.__BuildControldivNewError()
            parser.AddParsedSubObject(newErrorDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12384, 770, True))
            Dim newPatSaveButton As HtmlInputButton = Me.__BuildControlbtnNewPatSave()
            parser.AddParsedSubObject(newPatSaveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <!------------------------>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdPatientList() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.updPatientList = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            ctrl.ID = "updPatientList"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlFrmPatList() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.FrmPatList = ctrl
            ctrl.ID = "FrmPatList"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim scriptManagerControl As ScriptManager = Me.__BuildControlScriptmanager1()
            parser.AddParsedSubObject(scriptManagerControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim updatePanelControl As UpdatePanel = Me.__BuildControlupdPatientList()
            parser.AddParsedSubObject(updatePanelControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal page As pp_patientlist_aspx)
            Me.InitializeCulture()
            Dim form As HtmlForm = Me.__BuildControlFrmPatList()
            Dim parser As IParserAccessor = CType(page, IParserAccessor)
            parser.AddParsedSubObject(form)
            page.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(writer, 13154, 1146, True)
            writer.Write(Me.nPtCount)
            Me.WriteUTF8ResourceString(writer, 14300, 11995, True)
            parameterContainer.Controls(0).RenderControl(writer)
            writer.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1752574539
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
