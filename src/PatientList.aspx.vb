Imports Cylaza.Mediware.CAS.Domain
Imports System.Data
Imports Cylaza.Mediware.CAS.Core

''' <summary>
''' Code-behind for the portal page where a logged-in portal user manages the patients linked to
''' their account. Page_Load checks the portal session and copies portal settings into ViewState on
''' every request, and binds the patient repeater and the new-patient dropdowns only on the first
''' load. Linking an existing patient takes two postbacks: btnValidatePatient looks the patient up
''' and stores its number in ViewState("LinkPtNo"), then btnAddToAccount reads that value back,
''' rejects duplicates and calls AddPatientToAccount. Other handlers toggle a linked patient's
''' active flag and register a brand-new patient. Each of these calls FillPatient on success so the
''' repeater shows the new state.
''' </summary>
Public Class PPortal_PatientList
    Inherits System.Web.UI.Page

    Protected WithEvents Scriptmanager1 As System.Web.UI.ScriptManager
    Protected WithEvents AddPatient As System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents rptPatients As System.Web.UI.WebControls.Repeater
    Protected WithEvents txtPatientId As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtMobile As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents lblmobileInfo As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtDob As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnValidatePatient As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnNewPatients As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents NewPatiAddDiv As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divMessage As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidptid As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DivPatientID As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblPatName As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblAddress As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblMobile As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblAge As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivAddError As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnAddToAccount As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents pPtID As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents pPt_Name As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents pPt_Mobile As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents pPt_Dob As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ppt_Age As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ppt_Email As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents HActiveInactive As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents PPtIdCA As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents PPtName As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents PQuest As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivErrorDelete As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidActiveStatus As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidPtName As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidPtIdCA As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidMemberID As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnCancelPatient As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btndummy As System.Web.UI.WebControls.Button
    Protected WithEvents cmbTitle As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtPatientName As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents cmbGender As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtNewDob As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtphone As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtNewMobile As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtemail As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtadd1 As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtadd2 As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtadd3 As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtadd4 As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtpincode As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents cmbCity As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents cmbNationality As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents divNewError As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnNewPatSave As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents updPatientList As System.Web.UI.UpdatePanel
    Protected WithEvents FrmPatList As System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Helper and BLL instances are created fresh with each page instance, so nothing in them
    ''' carries over between requests; state that must survive a postback lives in ViewState or
    ''' Session.
    ''' </summary>
    Dim _genFun As New GenFunction
    Dim _PortalUsrBll As New Cylaza.Mediware.CAS.Domain.PortalUserBLL
    ''' <summary>
    ''' Holds the linked-patient count as text; Page_Load reassigns it on every request.
    ''' </summary>
    Public nPtCount As String

    ''' <summary>
    ''' The order matters: the session check comes first, and LoadSettings must run before the
    ''' ViewState("NewReg") and mobile-validation reads below, because those keys are filled there.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        _genFun.CheckPotalSession()
        ' Runs on postbacks too, so ViewState is refreshed from the settings table on every
        ' request rather than trusted from the previous round trip.
        LoadSettings()
        ' The repeater and dropdowns are bound only on the first request; on postbacks their
        ' contents come back through view state, so rebinding here would reset the user's
        ' selections.
        If Not IsPostBack Then
            FillPatient()
            FillNationality()
            FillRegion()
            FillSalutation()
            ' Prefills the new-patient form from the user's own profile only when
            ' self-registration is allowed and the account has no linked patients yet.
            If Me.ViewState("NewReg") = "Y" AndAlso rptPatients.Items.Count = 0 Then
                LoadPatientData(Session("PortalUserCode").ToString())
            End If
        Else
            ' On postbacks the client DatePicker() function is run again so the date inputs get
            ' their picker after the response is rendered.
            _genFun.RunScript(Me, "DatePicker();", False)
        End If
        ' Runs on every request, so the new-patient section follows the current registration
        ' setting on postbacks as well.
        If Me.ViewState("NewReg") = "Y" Then
            NewPatiAddDiv.Style.Remove("display")
        Else
            NewPatiAddDiv.Style.Add("display", "none")
        End If
        ' Queried separately from FillPatient, and it runs after it, so this count has the final
        ' say over AddPatient's visibility. The Integer count is stored in a String field and
        ' compared with 0 through VB's implicit conversion.
        nPtCount = _PortalUsrBll.GetLinkedPatients(Session("PortalUserCode").ToString().Trim).Rows.Count
        If nPtCount = 0 Then
            AddPatient.Visible = True
        Else
            AddPatient.Visible = False
        End If
        ' These are late-bound Objects taken straight from ViewState; they stay Nothing if
        ' LoadSettings found no settings row or failed.
        Dim _MobValidation, _validMobDigits, defCode
        _MobValidation = ViewState("MobileNumberValidation")
        _validMobDigits = ViewState("ValiMobileDigits")
        defCode = ViewState("DefCountrycode")
        If Not IsNothing(_MobValidation) Then
            If _MobValidation = "Y" Then
                Dim lblinfo As String
                lblinfo = lblmobileInfo.InnerText
                Dim mobileExample, mobilelen
                Dim codeDigits As Integer
                ' Builds an example mobile format from the default country code padded with X to
                ' the full length. For example, code "44" (2 digits) with 10 valid digits gives
                ' length 12 and "44XXXXXXXXXX".
                mobileExample = defCode
                codeDigits = mobileExample.ToString.Length()
                mobilelen = _validMobDigits + codeDigits
                mobileExample = mobileExample.ToString.PadRight(mobilelen, "X")
                ' Only the exact placeholder text in the label is swapped for the example; if the
                ' label's markup lacks that token, the text is left unchanged.
                lblinfo = lblinfo.Replace("[971XXXXXXXXX]", mobileExample)
                lblmobileInfo.InnerText = lblinfo
                ' Mono's Style.Remove leaves the rendered style as it was: display set anew shows it on either runtime.
                lblmobileInfo.Style("display") = "inline"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the first settings row for Session("HoCode") into ViewState keys. Any exception is
    ''' logged and swallowed, leaving ViewState as it was: empty on a first load, or holding the
    ''' previous request's values on a postback.
    ''' </summary>
    Sub LoadSettings()
        Try
            Dim HoCode = ""
            HoCode = Session("HoCode")
            Dim dtSettings = _PortalUsrBll.GetPortalSettings(HoCode)
            If Not IsNothing(dtSettings) AndAlso dtSettings.Rows.Count > 0 Then
                ' Select() with no filter returns all rows in table order, so index 0 is simply
                ' the first row returned.
                Dim _settingsRows = dtSettings.Select()
                ViewState("_DistributedDB") = _settingsRows(0)("PSC_DISTRIBUTED")
                ViewState("NewReg") = _settingsRows(0)("PSC_ALLOWREGISTRATION")
                ViewState("MobileNumberValidation") = _settingsRows(0)("PSC_ENABLEMOBILEVALIDATION")
                ViewState("ValiMobileDigits") = _settingsRows(0)("PSN_VALIDMOBILEDIGITS")
                ViewState("DefCountrycode") = _settingsRows(0)("PSC_DEFCOUNTRYCODE")
                ViewState("DonorAllowed") = _settingsRows(0)("PSC_ENABLEBBDONAR")
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Binds only salutations whose Active column is "Y", showing SaAlias and posting SaCode.
    ''' </summary>
    Private Sub FillSalutation()
        Dim cri As New Criteria
        Dim SalutationBLL As New SalutationBLL()
        Dim dt As New DataTable
        cri.Clear()
        cri.Add("Active", "=", "Y", "")
        dt = SalutationBLL.RetrieveAsDt(cri)
        cmbTitle.DataSource = dt
        cmbTitle.DataTextField = "SaAlias"
        cmbTitle.DataValueField = "SaCode"
        cmbTitle.DataBind()
        ' The "--Select--" placeholder at index 0 is what ValidatePage checks for; if anything is
        ' inserted ahead of it, the "Please Select Title" check would stop working.
        cmbTitle.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", 0))
        cmbTitle.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' If no nationalities come back, the list is left unbound and gets no "--Select--"
    ''' placeholder.
    ''' </summary>
    Private Sub FillNationality()
        Dim dtData As DataTable = New SettingsBLL().GetNationality("", "F", "")
        If dtData.Rows.Count > 0 Then
            cmbNationality.DataSource = dtData
            cmbNationality.DataTextField = "NCC_NATION"
            cmbNationality.DataValueField = "NC_CODE"
            cmbNationality.DataBind()
            ' The placeholder posts "0", which btnNewPatSave turns into an empty nationality.
            cmbNationality.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", 0))
            cmbNationality.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as FillNationality; the placeholder value "0" is mapped to an empty City
    ''' on save.
    ''' </summary>
    Private Sub FillRegion()
        Dim dtData1 As DataTable = New SettingsBLL().GetRegion("", "F")
        If dtData1.Rows.Count > 0 Then
            cmbCity.DataSource = dtData1
            cmbCity.DataTextField = "RGC_DESC"
            cmbCity.DataValueField = "RG_CODE"
            cmbCity.DataBind()
            cmbCity.Items.Insert(0, New System.Web.UI.WebControls.ListItem("--Select--", 0))
            cmbCity.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Rebinds the repeater to the account's current linked patients and shows the AddPatient image
    ''' only when there are none. Every handler that changes links calls it, so the list is
    ''' refreshed in the same response.
    ''' </summary>
    Private Sub FillPatient()
        Dim _dt As New DataTable
        _dt = _PortalUsrBll.GetLinkedPatients(Session("PortalUserCode"))

        rptPatients.DataSource = _dt
        rptPatients.DataBind()
        If _dt.Rows.Count = 0 Then
            AddPatient.Visible = True
        Else
            AddPatient.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' First step of linking: validates the inputs, looks up the patient, and fills the
    ''' confirmation panel. The patient number is stored server-side for btnAddToAccount.
    ''' </summary>
    Protected Sub btnValidatePatient_ServerClick(sender As Object, e As System.EventArgs) Handles btnValidatePatient.ServerClick
        Try
            Dim dt As New DataTable
            Dim _DOB As DateTime
            Dim AddressStr As String = ""
            ' Clearing this first means that a failed or invalid lookup cannot leave an earlier
            ' patient number behind for btnAddToAccount to link.
            ViewState("LinkPtNo") = Nothing
            ' The postback re-renders the page, so the dialog is shown again by script before any
            ' outcome message is added.
            _genFun.RunScript(Me, "    $('#BodyCover').show();  $('#AppDialog01').show();", True)
            If txtPatientId.Value.Trim = "" Then
                divMessage.InnerText = "Invalid Patient Id"
                _genFun.RunScript(Me, "$('#divMessage').show()", True)
                txtPatientId.Focus()
                Exit Sub
            ElseIf txtMobile.Value.Trim = "" And txtDob.Value.Trim = "" Then
                divMessage.InnerText = "Please Enter Mobile Number or Date of Birth"
                _genFun.RunScript(Me, "$('#divMessage').show()", True)
                txtMobile.Focus()
                Exit Sub
            ElseIf txtDob.Value.Trim.Length > 0 Then
                ' Only dd/MM/yyyy is accepted; on success _DOB holds the parsed date used in the
                ' lookup.
                If _genFun.ConvertToDate(txtDob.Value.Trim, _DOB, "dd/MM/yyyy") = False Then
                    divMessage.InnerText = "Invalid Date of Birth"
                    _genFun.RunScript(Me, "$('#divMessage').show()", True)
                    txtDob.Focus()
                    Exit Sub
                End If
                dt = _PortalUsrBll.ValidatePatient(txtPatientId.Value.Trim, txtMobile.Value.Trim, _DOB)
            Else
                ' With no date, the lookup passes Nothing for the date of birth and relies on the
                ' mobile number alone.
                dt = _PortalUsrBll.ValidatePatient(txtPatientId.Value.Trim, txtMobile.Value.Trim, Nothing)
            End If
            If dt.Rows.Count > 0 Then
                ' Dots are stripped from the title before ". " is added, so "MR." and "JOHN SMITH"
                ' become "MR. JOHN SMITH" and then, after ProperCase, "Mr. John Smith".
                lblPatName.InnerText = StrConv(dt.Rows(0)("PTC_TITLE").ToString().Replace(".", "") & ". " & dt.Rows(0)("PTC_PTNAME"), VbStrConv.ProperCase)
                AddressStr = ""
                If Not IsDBNull(dt.Rows(0)("PTC_LOADD1")) Then
                    AddressStr = dt.Rows(0)("PTC_LOADD1") & ", "
                End If
                If Not IsDBNull(dt.Rows(0)("PTC_LOADD2")) Then
                    AddressStr = AddressStr & dt.Rows(0)("PTC_LOADD2") & ", "
                End If
                If Not IsDBNull(dt.Rows(0)("PTC_LOADD3")) Then
                    AddressStr = AddressStr & dt.Rows(0)("PTC_LOADD3") & ", "
                End If
                If Not IsDBNull(dt.Rows(0)("PTC_LOADD4")) Then
                    AddressStr = AddressStr & dt.Rows(0)("PTC_LOADD4") & ", "
                End If
                If Not IsDBNull(dt.Rows(0)("PTC_LOPIN")) Then
                    AddressStr = AddressStr & dt.Rows(0)("PTC_LOPIN") & ", "
                End If
                lblAddress.InnerText = AddressStr
                ' Appending "" turns a DBNull column into empty text instead of failing.
                lblMobile.InnerText = dt.Rows(0)("PTC_MOBILE") & ""
                pPt_Mobile.InnerText = dt.Rows(0)("PTC_MOBILE") & ""
                If Not IsDBNull(dt.Rows(0)("PTC_EMAIL")) Then
                    ppt_Email.InnerText = StrConv(dt.Rows(0)("PTC_EMAIL") & "", VbStrConv.Lowercase)
                End If
                If Not IsDBNull(dt.Rows(0)("PTD_DOB")) Then
                    pPt_Dob.InnerText = _genFun.GetDateString(CDate(dt.Rows(0)("PTD_DOB")), "dd/MM/yyyy")
                Else
                    pPt_Dob.InnerText = ""
                End If
                pPt_Name.InnerText = dt.Rows(0)("PTC_PTNAME") & ""
                pPtID.InnerText = dt.Rows(0)("PT_NO") & ""
                DivPatientID.InnerText = dt.Rows(0)("PT_NO") & ""
                hidptid.Value = dt.Rows(0)("PT_NO") & ""
                ' This server-side copy, not the client-visible hidptid value, is what
                ' btnAddToAccount links.
                ViewState("LinkPtNo") = dt.Rows(0)("PT_NO") & ""
                lblAge.InnerText = dt.Rows(0)("PtAge") & ""
                ppt_Age.InnerText = dt.Rows(0)("PtAge") & ""
                divMessage.InnerText = ""
                ' Swaps the input panel for the success panel on the client; divMessage was
                ' emptied just above so no earlier error stays visible.
                _genFun.RunScript(Me, "$('#DivInput').hide();$('#NewPatiAddDiv').hide();$('#DivValSucs').slideDown(400);", True)
                btnAddToAccount.Focus()
            Else
                divMessage.InnerText = "Patient Not Found"
                _genFun.RunScript(Me, "$('#divMessage').show()", True)
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
            divMessage.InnerText = ex.Message
            _genFun.RunScript(Me, "$('#divMessage').show()", True)
        End Try
    End Sub

    ''' <summary>
    ''' Second step of linking: takes the patient number saved by the last successful lookup and
    ''' links it to the signed-in portal user unless it is already linked.
    ''' </summary>
    Protected Sub btnAddToAccount_ServerClick(sender As Object, e As System.EventArgs) Handles btnAddToAccount.ServerClick
        Try
            _genFun.RunScript(Me, "    $('#BodyCover').show();  $('#AppDialog01').show();$('#DivValSucs').show();", True)
            Dim dt As New DataTable
            ' If() coalesces a missing ViewState entry to "" so the empty check below also covers
            ' "no lookup done yet".
            Dim ptNo As String = If(ViewState("LinkPtNo"), "").ToString().Trim
            If ptNo = "" Then
                DivAddError.InnerText = "Invalid Patient Id"
                _genFun.RunScript(Me, "$('#DivInput').hide();$('#DivAddError').show();", True)
                Exit Sub
            End If
            dt = _PortalUsrBll.GetLinkedPatients(Session("PortalUserCode"))
            ' Single quotes are doubled for the DataTable filter literal, so a number like O'1
            ' becomes '[PT_NO]='O''1''.
            If dt.Select("[PT_NO]='" & ptNo.Replace("'", "''") & "'").Count > 0 Then
                DivAddError.InnerText = "Patient Already Addedd !"
                _genFun.RunScript(Me, "$('#DivInput').hide();$('#DivAddError').show();", True)
                Exit Sub
            End If
            Dim pUsts As New PortalUserDto
            DivAddError.InnerText = ""
            pUsts.MultiHospitalCode = Session("HoCode")
            pUsts.PunCode = Session("PortalUserCode")
            ' SubPatientNo is the looked-up patient being added; PatientNo is the portal's own
            ' patient from Session("PortalPatient").
            pUsts.SubPatientNo = ptNo
            pUsts.PatientNo = Session("PortalPatient")
            ' The button stays disabled while AddPatientToAccount runs and is re-enabled once the
            ' call returns true or false.
            btnAddToAccount.Disabled = True
            Dim _status As Boolean = False
            _status = _PortalUsrBll.AddPatientToAccount(pUsts)
            If _status Then
                _genFun.RunScript(Me, "  $('#AppDialog01').hide();$('#AppDialog02').slideDown(500);", True)
                FillPatient()
                _genFun.RunScript(Me, "  $('#btnOkSuccess').focus()", True)
            Else
                _genFun.RunScript(Me, "ShowError('Errror','Failed To Add Patinet ');", True)
            End If

            btnAddToAccount.Disabled = False
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
            DivAddError.InnerText = ex.Message
            _genFun.RunScript(Me, "$('#DivInput').hide();$('#DivAddError').show()", True)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles a linked patient between active and inactive. Patient id, name, member id and
    ''' current status arrive in hidden fields filled on the client before this postback.
    ''' </summary>
    Protected Sub btnCancelPatient_ServerClick(sender As Object, e As System.EventArgs) Handles btnCancelPatient.ServerClick
        Try
            ' The confirmation labels are refilled below so the reopened dialog still shows which
            ' patient was acted on.
            _genFun.RunScript(Me, "  $('#BodyCover').show();$('#AppDialog03').show();", True)
            Dim pUsts As New PortalUserDto
            DivAddError.InnerText = ""
            pUsts.MultiHospitalCode = Session("HoCode")
            pUsts.PunCode = Session("PortalUserCode")
            pUsts.PatientNo = hidPtIdCA.Value.Trim
            ' CInt fails on an empty or non-numeric member id; that exception lands in the Catch
            ' and shows the delete error.
            pUsts.MemberID = CInt(hidMemberID.Value.Trim)
            Dim ptID As String = hidPtIdCA.Value.Trim
            Dim ptName As String = hidPtName.Value.Trim
            PPtIdCA.InnerText = ptID
            PPtName.InnerText = ptName
            ' Only the value "1" is treated as currently active and leads to deactivation; any
            ' other value, including empty, activates.
            If hidActiveStatus.Value.Trim = "1" Then
                HActiveInactive.InnerText = "Deactivate Patient From Account"
                PQuest.InnerText = "Do you want to deactivate patient from account ?"
                pUsts.Active = False
            Else
                HActiveInactive.InnerText = "Activate Patient To Account"
                PQuest.InnerText = "Do you want to activate patient to account ?"
                pUsts.Active = True
            End If
            Dim _status As Boolean = False
            ' On success the list is rebound so the patient's new status shows, and the dialog is
            ' closed.
            _status = _PortalUsrBll.InactiveActivePatientFromAccount(pUsts)
            If _status = True Then
                FillPatient()
                _genFun.RunScript(Me, "  $('#BodyCover').hide();$('#AppDialog03').slideUp(500);", True)
            Else
                DivErrorDelete.InnerText = "Error occured on Delete !"
                _genFun.RunScript(Me, "  $('#DivErrorDelete').show();", True)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
            DivErrorDelete.InnerText = "Error occured on Delete !"
            _genFun.RunScript(Me, "  $('#DivErrorDelete').show();", True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the patient list and does nothing else, so a postback from this button refreshes the
    ''' repeater.
    ''' </summary>
    Protected Sub btndummy_Click(sender As Object, e As System.EventArgs) Handles btndummy.Click
        FillPatient()
    End Sub

    ''' <summary>
    ''' Registers a new patient for the portal user once ValidatePage passes; failed validation just
    ''' leaves the dialog open with its message.
    ''' </summary>
    Protected Sub btnNewPatSave_ServerClick(sender As Object, e As System.EventArgs) Handles btnNewPatSave.ServerClick
        _genFun.RunScript(Me, "$('#BodyCover').show();$('#divNewPat').show();", True)
        If ValidatePage() Then
            Dim patNew As New PortalNewPatientDTO
            With patNew
                .PtName = txtPatientName.Value.Trim
                .Gender = cmbGender.Value
                .Salutation = cmbTitle.Value
                ' The date was already checked by ValidatePage. .Dob receives the parsed value
                ' through the second argument, the same way _DOB is filled in the lookup handler.
                _genFun.ConvertToDate(txtNewDob.Value, .Dob, "dd/MM/yyyy")
                .Mobile = txtNewMobile.Value.Trim
                .Email = txtemail.Value.Trim
                .Phone = txtphone.Value.Trim
                .Loadd1 = txtadd1.Value
                .Loadd2 = txtadd2.Value
                .Loadd3 = txtadd3.Value
                .Loadd4 = txtadd4.Value
                .LoPin = txtpincode.Value.Trim
                ' "0" is the placeholder value from FillRegion and FillNationality, so an
                ' unselected list is saved as an empty string.
                .City = If(cmbCity.Value = "0", "", cmbCity.Value)
                .Nationality = If(cmbNationality.Value = "0", "", cmbNationality.Value)
                .PunSlno = Session("PortalUserCode")
            End With
            Dim _res = _PortalUsrBll.AddNewPatientToAccount(patNew)
            ' The result is late-bound. Boolean False shows an error. A String is taken as success
            ' and the list is refreshed. A True Boolean or any other type takes neither branch, so
            ' no dialog appears and no refresh happens.
            If TypeOf (_res) Is Boolean Then
                If Not _res Then
                    divNewError.InnerText = "Unable To Add New Patient"
                    _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
                    Exit Sub
                End If
            ElseIf TypeOf (_res) Is String Then
                _genFun.RunScript(Me, "  $('#divNewPat').hide();$('#AppDialog02 div.text_box02').hide();$('#AppDialog02').slideDown(500);", True)
                FillPatient()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure. That field's message is
    ''' shown and focus moves there. Phone, pincode, city and nationality are never required.
    ''' </summary>
    Private Function ValidatePage() As Boolean
        If cmbTitle.SelectedIndex = 0 Then
            divNewError.InnerText = "Please Select Title"
            _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
            cmbTitle.Focus()
            Return False
        ElseIf txtPatientName.Value.Trim.Length = 0 Then
            divNewError.InnerText = "Please Enter Name"
            _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
            txtPatientName.Focus()
            Return False
        ElseIf cmbGender.SelectedIndex = 0 Then
            divNewError.InnerText = "Please Select Gender"
            _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
            cmbGender.Focus()
            Return False
        ElseIf txtNewDob.Value.Trim.Length = 0 Then
            divNewError.InnerText = "Please Enter Dob"
            _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
            txtNewDob.Focus()
            Return False
        ElseIf _genFun.ConvertToDate(txtNewDob.Value.Trim, Nothing, "dd/MM/yyyy") = False Then
            divNewError.InnerText = "Invalid Date of Birth"
            _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
            txtNewDob.Focus()
            Return False
        ElseIf txtNewMobile.Value.Trim.Length = 0 Then
            divNewError.InnerText = "Please Enter Mobile Number"
            _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
            txtNewMobile.Focus()
            Return False
        ElseIf txtemail.Value.Trim.Length = 0 Then
            divNewError.InnerText = "Please Enter Email"
            _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
            txtemail.Focus()
            Return False
        ElseIf txtadd1.Value.Trim.Length = 0 Then
            divNewError.InnerText = "Please Enter Address"
            _genFun.RunScript(Me, "$('#divNewError').fadeIn('slow').delay(3000).fadeOut('slow');", True)
            txtadd1.Focus()
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Prefills the new-patient form from the portal user's own details. Each DBNull column becomes
    ''' empty text, and errors are logged so the form is left as it was.
    ''' </summary>
    Private Sub LoadPatientData(ByVal PunCode As String)
        Try
            Dim _userDetails As DataTable = _PortalUsrBll.UserDetails(PunCode)
            If Not IsNothing(_userDetails) AndAlso _userDetails.Rows.Count > 0 Then
                If Not IsDBNull(_userDetails.Rows(0)("PUC_DISPLAYNAME")) Then
                    txtPatientName.Value = _userDetails.Rows(0)("PUC_DISPLAYNAME").ToString()
                Else
                    txtPatientName.Value = ""
                End If
                If Not IsDBNull(_userDetails.Rows(0)("PUC_MOBILE")) Then
                    txtNewMobile.Value = _userDetails.Rows(0)("PUC_MOBILE").ToString()
                Else
                    txtNewMobile.Value = ""
                End If
                If Not IsDBNull(_userDetails.Rows(0)("PUC_EMAIL")) Then
                    txtemail.Value = _userDetails.Rows(0)("PUC_EMAIL").ToString()
                Else
                    txtemail.Value = ""
                End If
                If Not IsDBNull(_userDetails.Rows(0)("PUC_FAMILYNAME")) Then
                    ' PUC_FAMILYNAME is placed in the first address line, txtadd1, which
                    ' ValidatePage requires to be non-empty.
                    txtadd1.Value = _userDetails.Rows(0)("PUC_FAMILYNAME").ToString()
                Else
                    txtadd1.Value = ""
                End If
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub

End Class
