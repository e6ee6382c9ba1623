' The jobs of the Patient List page, through the running site as a browser posts it.
Public Class PatientListTests

    ''' <summary>
    ''' These are the flags for Hospital(registration, mobileValidation, donor): registration and
    ''' donors are allowed, and mobile validation is off unless a test asks for it.
    ''' </summary>
    Private Const Registration As String = "Y", NoMobileHint As String = "N", Donors As String = "Y"

    ' Job 1: the linked patients as cards, the count, and the lists filled from the database.
    <Fact>
    Public Sub OpeningThePage_ShowsTheLinkedPatientsAsCards()
        ' Both patients are the fixed test patient and differ only in mobile. Member numbers 1 and
        ' 2 fix the order of the cards, since the list is ordered by member number.
        Dim user = PortalSite.User(), active = PortalSite.Patient("971500000001"), inactive = PortalSite.Patient("971500000002")
        PortalSite.Link(user, active, 1, 1)
        PortalSite.Link(user, inactive, 2, 0)
        Dim site = SignedIn(user)

        ' The first piece of the split is the page before any card, so it is skipped. Collapsing
        ' whitespace lets the checks ignore line breaks in the markup.
        Dim cards = Regex.Split(site.Html, "<div class=""ViewCard"">").Skip(1).Select(Function(c) Regex.Replace(c, "\s+", " ")).ToList()
        Assert.Equal(2, cards.Count)
        Assert.Contains(active & " </div>", cards(0))
        Assert.Contains("Mr. John Doe", cards(0))
        Assert.Contains("1 Main Street, Block 4, 12345", cards(0))
        ' The date of birth is shown day first: 1980-04-05 shows as 05/04/1980.
        Assert.Contains("05/04/1980", cards(0))
        Assert.Contains("971500000001", cards(0))
        Assert.Contains("<b>Active</b>", cards(0))
        ' An active card offers Delete, and an inactive one offers Activate.
        Assert.Contains("'PtCancel ActionButton'> Delete", cards(0))
        Assert.Contains(inactive, cards(1))
        Assert.Contains("<b>Inactive</b>", cards(1))
        Assert.Contains("'PtCancel ActionButton'> Activate", cards(1))
        Assert.Matches("var nPtCount = \s*2;", site.Html)
        ' Tag returns "" when no element has that id, so with patients linked the AddPatient
        ' element is absent.
        Assert.Equal("", site.Tag("AddPatient"))
        ' The drop-downs are filled from the salutation, region and nationality tables, and the
        ' Baby salutation must not be offered.
        Assert.Contains("<option value=""1"">Mr.</option>", site.Html)
        Assert.DoesNotContain(">Baby</option>", site.Html)
        Assert.Contains("<option value=""DXB"">Dubai</option>", site.Html)
        Assert.Contains("<option value=""AE"">Emirati</option>", site.Html)
    End Sub

    <Fact>
    Public Sub WithoutAPortalUser_ThePageSendsToSignIn()
        ' A fresh PortalSite has no session cookie. The redirect comes back as 302 Found and is
        ' not followed, since AllowAutoRedirect is off.
        Dim response = New PortalSite().Open("/PP/PatientList.aspx")
        Assert.Equal(Net.HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/Login.aspx", response.Headers.Location.OriginalString)
    End Sub

    ' The settings: the new-patient form, prefilled while no patient is linked, and the mobile hint.
    <Fact>
    Public Sub TheHospitalsSettings_ShowTheNewPatientFormAndTheMobileHint()
        Dim site As New PortalSite
        ' Nothing is linked and registration is on, so the form shows, prefilled from the user's
        ' own details.
        site.SignIn(PortalSite.User("Sara Khan", "971501112222", "sara@example.com", "Khan House"), PortalSite.Hospital(Registration, "Y", Donors))
        Assert.DoesNotContain("display", site.Tag("NewPatiAddDiv"))
        Assert.NotEqual("", site.Tag("AddPatient"))
        Assert.Equal({"Sara Khan", "971501112222", "sara@example.com", "Khan House"},
                     {"txtPatientName", "txtNewMobile", "txtemail", "txtadd1"}.Select(Function(id) PortalSite.Attribute(site.Tag(id), "value")))
        ' With mobile validation on, the hint shows unbracketed and inline; with it off, the hint
        ' is bracketed and hidden.
        Assert.Equal("Example: 971XXXXXXXXX", site.Text("lblmobileInfo"))
        Assert.Contains("display:inline", site.Tag("lblmobileInfo"))

        site = New PortalSite
        ' With registration off, the new-patient form is hidden and the name stays empty.
        site.SignIn(PortalSite.User("Sara Khan"), PortalSite.Hospital("N", NoMobileHint, Donors))
        Assert.Contains("display:none", site.Tag("NewPatiAddDiv"))
        Assert.Equal("", PortalSite.Attribute(site.Tag("txtPatientName"), "value"))
        Assert.Equal("Example: [971XXXXXXXXX]", site.Text("lblmobileInfo"))
        Assert.Contains("display: none", site.Tag("lblmobileInfo"))
    End Sub

    ' Job 2: a patient validated by his number and mobile.
    <Fact>
    Public Sub ValidatingAPatient_ShowsHisDetails()
        Dim ptNo = PortalSite.Patient("971500000003"), site = SignedIn()
        site.PostBack("btnValidatePatient", "txtPatientId", ptNo, "txtMobile", "971500000003")
        Assert.Equal(ptNo, site.Text("DivPatientID"))
        Assert.Equal("Mr. John Doe", site.Text("lblPatName"))
        ' The address lines are joined by ", ", with a trailing comma.
        Assert.Equal("1 Main Street, Block 4, 12345,", site.Text("lblAddress"))
        Assert.Equal("971500000003", site.Text("lblMobile"))
        ' Age() works the years out on the day the test runs, so the check holds on any day.
        Assert.Equal(Age(), site.Text("lblAge"))
        Assert.Contains("$('#DivValSucs').slideDown(400);", site.Html)
    End Sub

    <Fact>
    Public Sub Validating_MatchesTheGivenMobileAndDateOfBirth()
        Dim ptNo = PortalSite.Patient("971500000004"), site = SignedIn()
        site.PostBack("btnValidatePatient", "txtPatientId", ptNo, "txtDob", "05/04/1980")
        Assert.Equal(ptNo, site.Text("DivPatientID"))
        ' Each case uses a fresh session, so an earlier validation leaves nothing behind. A wrong
        ' date, a wrong mobile, or a right mobile with a wrong date must all find no patient.
        For Each wrong In {({"txtDob", "06/04/1980"}), ({"txtMobile", "971500000009"}), ({"txtMobile", "971500000004", "txtDob", "06/04/1980"})}
            site = SignedIn()
            site.PostBack("btnValidatePatient", {"txtPatientId", ptNo}.Concat(wrong).ToArray())
            Assert.Equal("", site.Text("DivPatientID"))
            Assert.DoesNotContain("slideDown(400)", site.Html)
        Next
    End Sub

    <Fact>
    Public Sub Validating_SaysWhatIsMissingOrWrong()
        ' Each case gives the patient number, mobile, date and expected message: an empty number;
        ' neither mobile nor date; 31/02, which no month has; and a date in the wrong format.
        For Each c In {({"", "971500000005", "", "Invalid Patient Id"}), ({"P1", "", "", "Please Enter Mobile Number or Date of Birth"}),
                       ({"P1", "", "31/02/1980", "Invalid Date of Birth"}), ({"P1", "", "1980-04-05", "Invalid Date of Birth"})}
            Dim site = SignedIn()
            site.PostBack("btnValidatePatient", "txtPatientId", c(0), "txtMobile", c(1), "txtDob", c(2))
            Assert.Equal(c(3), site.Text("divMessage"))
            Assert.Contains("$('#divMessage').show()", site.Html)
        Next
    End Sub

    ' Job 3: the validated patient added to the account as its next member.
    <Fact>
    Public Sub AddingTheValidatedPatient_LinksHimAndShowsTheSuccessDialog()
        ' The account already holds member 1, so the patient added must become member 2.
        Dim user = PortalSite.User(), linked = PortalSite.Patient("971500000006"), ptNo = PortalSite.Patient("971500000007")
        PortalSite.Link(user, linked, 1, 1)
        Dim site = SignedIn(user)
        site.PostBack("btnValidatePatient", "txtPatientId", ptNo, "txtMobile", "971500000007")
        ' This post names no patient, so the add relies on what the page kept from the validation.
        site.PostBack("btnAddToAccount")

        Assert.Single(PortalSite.Sql("SELECT 1 FROM portal_patient WHERE pun_code = @p0 AND pt_no = @p1 AND ppn_memberslno = 2 AND ppn_active = 1", user, ptNo))
        Assert.Contains("data-ptno='" & ptNo & "'", site.Html)
        ' The dialog shows the name without its title, and the email in lower case although it is
        ' stored in mixed case.
        Assert.Equal({ptNo, "John Doe", "971500000007", "05/04/1980", Age(), "john.doe@example.com"},
                     {"pPtID", "pPt_Name", "pPt_Mobile", "pPt_Dob", "ppt_Age", "ppt_Email"}.Select(Function(id) site.Text(id)))
        Assert.Contains("$('#AppDialog02').slideDown(500);", site.Html)
    End Sub

    <Fact>
    Public Sub Adding_RefusesAnUnvalidatedOrLinkedPatient()
        Dim user = PortalSite.User(), ptNo = PortalSite.Patient("971500000008")
        ' The patient is linked but inactive, and still counts as already added.
        PortalSite.Link(user, ptNo, 1, 0)
        Dim site = SignedIn(user)
        ' Adding before any validation is refused as an invalid patient.
        site.PostBack("btnAddToAccount")
        Assert.Equal("Invalid Patient Id", site.Text("DivAddError"))

        site.PostBack("btnValidatePatient", "txtPatientId", ptNo, "txtMobile", "971500000008")
        site.PostBack("btnAddToAccount")
        Assert.Equal("Patient Already Addedd !", site.Text("DivAddError"))
        Assert.Contains("$('#DivAddError').show();", site.Html)
        ' Neither refused add wrote a row, so the account keeps its one link.
        Assert.Single(PortalSite.Sql("SELECT 1 FROM portal_patient WHERE pun_code = @p0", user))
    End Sub

    ' Job 4: the card's Delete and then Activate, through the hidden fields.
    <Fact>
    Public Sub DeactivatingThenActivating_ChangesTheLink()
        Dim user = PortalSite.User(), ptNo = PortalSite.Patient("971500000010")
        ' Member 3 makes the posted hidMemberID match this link's own number.
        PortalSite.Link(user, ptNo, 3, 1)
        Dim site = SignedIn(user)
        ' Each case gives the status posted, the flag expected afterwards, the card's label and
        ' the dialog heading. The first case deactivates the link and the second restores it.
        For Each c In {({"1", "0", "Inactive", "Deactivate Patient From Account"}), ({"0", "1", "Active", "Activate Patient To Account"})}
            site.PostBack("btnCancelPatient", "hidActiveStatus", c(0), "hidPtIdCA", ptNo, "hidPtName", "Mr. John Doe", "hidMemberID", "3")
            ' ppn_active reads back as a Short, so the expected value is converted to match.
            Assert.Equal(CShort(c(1)), PortalSite.Sql("SELECT ppn_active FROM portal_patient WHERE pun_code = @p0", user)(0)(0))
            Assert.Contains("<b>" & c(2) & "</b>", site.Html)
            Assert.Equal(c(3), site.Text("HActiveInactive"))
            Assert.Contains("$('#AppDialog03').slideUp(500);", site.Html)
        Next
    End Sub

    ' Job 5: a new patient registered under a new number and linked to the account.
    <Fact>
    Public Sub RegisteringANewPatient_CreatesAndLinksHim()
        ' NewCode gives a name that no other row holds, so the query below finds only this
        ' patient.
        Dim user = PortalSite.User(), name = PortalSite.NewCode("Anna "), site = SignedIn(user)
        site.PostBack("btnNewPatSave", NewPatient("txtPatientName", name))

        Dim rows = PortalSite.Sql("SELECT p.pt_no, ptc_title, ptc_gender, ptd_dob, ptc_mobile, ptc_email, ptc_phone, ptc_loadd1, ptc_loadd2, ptc_lopin, rg_code, nc_code, ppn_memberslno, ppn_active" &
            " FROM patient p JOIN portal_patient l ON l.pt_no = p.pt_no WHERE l.pun_code = @p0 AND ptc_ptname = @p1", user, name)
        Assert.Single(rows)
        ' Title code 4 is stored as its alias. The empty phone and the empty second address line
        ' come back NULL through NULLIF. The member number is 1 because nothing was linked before.
        Assert.Equal({"Dr.", "F", New Date(1990, 2, 1), "971509999999", "anna@example.com", DBNull.Value, "Tower 3", DBNull.Value, "54321", "DXB", "IN", 1, CShort(1)},
                     rows(0).Skip(1))
        Assert.Contains("data-ptno='" & rows(0)(0) & "'", site.Html)
        ' For a new patient, the success dialog hides its text boxes.
        Assert.Contains("$('#AppDialog02 div.text_box02').hide();$('#AppDialog02').slideDown(500);", site.Html)
    End Sub

    <Fact>
    Public Sub RegisteringANewPatient_SaysWhichFieldIsMissingOrThatItFailed()
        Dim user = PortalSite.User(), site = SignedIn(user)
        ' Each case spoils one field of an otherwise valid form, and the same page is posted again
        ' each time. The last case, a 30-digit mobile, expects the save itself to fail.
        For Each c In {({"cmbTitle", "0", "Please Select Title"}), ({"txtPatientName", " ", "Please Enter Name"}), ({"cmbGender", "0", "Please Select Gender"}),
                       ({"txtNewDob", "", "Please Enter Dob"}), ({"txtNewDob", "31/02/1990", "Invalid Date of Birth"}), ({"txtNewMobile", "", "Please Enter Mobile Number"}), ({"txtemail", "", "Please Enter Email"}),
                       ({"txtadd1", "", "Please Enter Address"}), ({"txtNewMobile", New String("9"c, 30), "Unable To Add New Patient"})}
            site.PostBack("btnNewPatSave", NewPatient(c(0), c(1)))
            Assert.Equal(c(2), site.Text("divNewError"))
            Assert.Contains("$('#divNewError').fadeIn('slow')", site.Html)
        Next
        ' No case linked a patient, including the failed save.
        Assert.Empty(PortalSite.Sql("SELECT 1 FROM portal_patient WHERE pun_code = @p0", user))
    End Sub

    ' Job 6: the list refreshed with the patients linked since it was shown.
    <Fact>
    Public Sub Refreshing_ShowsThePatientsLinkedSince()
        Dim user = PortalSite.User(), ptNo = PortalSite.Patient("971500000011"), site = SignedIn(user)
        Assert.DoesNotContain("<div class=""ViewCard"">", site.Html)
        PortalSite.Link(user, ptNo, 1, 1)
        ' btndummy is posted by its value as a submit button, not through __EVENTTARGET. The
        ' reloaded list must show the link that was made directly in the database.
        site.PostBack("btndummy")
        Assert.Contains("data-ptno='" & ptNo & "'", site.Html)
    End Sub

    ' Job 7: the Donor button, where the hospital allows donors, for a patient who is no donor yet.
    <Fact>
    Public Sub TheDonorButton_ShowsForPatientsWhoAreNoDonorsWhereAllowed()
        Dim user = PortalSite.User(), ptNo = PortalSite.Patient("971500000012"), donor = PortalSite.Patient("971500000013")
        PortalSite.Link(user, ptNo, 1, 1)
        PortalSite.Link(user, donor, 2, 1)
        ' The bb_donor row makes this patient a donor, so only the other patient gets the button.
        PortalSite.Sql("INSERT INTO bb_donor (pt_no) VALUES (@p0)", donor)
        Dim site = SignedIn(user)
        ' The repeater prefixes and numbers each button's id, hence the \w* on both sides.
        Dim buttons = Regex.Matches(site.Html, "<div id=""rptPatients_\w*divDonorReg\w*""[^>]*>").Cast(Of Match).ToList()
        Assert.Single(buttons)
        ' The button carries the -1 that GetLinkedPatients gives a non-donor, and member number 1.
        Assert.Equal({ptNo, "-1", "1", "RegisterDonor(this);"},
                     {"data-ptno", "data-dnccode", "data-memberid", "onclick"}.Select(Function(a) PortalSite.Attribute(buttons(0).Value, a)))

        site = New PortalSite
        ' The same user at a hospital with donors off gets no button at all.
        site.SignIn(user, PortalSite.Hospital(Registration, NoMobileHint, "N"))
        Assert.DoesNotContain("divDonorReg", site.Html)
    End Sub

    ' The portal user (a new one when none is given) signed in at a hospital that allows registration and donors.
    Private Shared Function SignedIn(Optional ByVal user As String = Nothing) As PortalSite
        Dim site As New PortalSite
        site.SignIn(If(user, PortalSite.User()), PortalSite.Hospital(Registration, NoMobileHint, Donors))
        Return site
    End Function

    ' A filled new-patient form, with the one field given.
    Private Shared Function NewPatient(ByVal field As String, ByVal value As String) As String()
        ' Every value here passes the page's checks. Codes 4, DXB and IN must exist in the
        ' database, as the other tests show them.
        Dim form As New Dictionary(Of String, String) From {
            {"cmbTitle", "4"}, {"txtPatientName", "Anna Lee"}, {"cmbGender", "F"}, {"txtNewDob", "01/02/1990"}, {"txtphone", ""},
            {"txtNewMobile", "971509999999"}, {"txtemail", "anna@example.com"}, {"txtadd1", "Tower 3"}, {"txtpincode", "54321"},
            {"cmbCity", "DXB"}, {"cmbNationality", "IN"}}
        ' Overwriting one field lets each case spoil just that field.
        form(field) = value
        ' The form is flattened to name, value, name, value, as PostBack's ParamArray takes them.
        Return form.SelectMany(Function(f) {f.Key, f.Value}).ToArray()
    End Function

    ' John Doe's age in years.
    Private Shared Function Age() As String
        Dim born = New Date(1980, 4, 5)
        ' Takes one year off while this year's birthday is still ahead: in year Y the result is Y
        ' - 1981 on 4 April and Y - 1980 from 5 April.
        Return (Date.Today.Year - born.Year - If(Date.Today < born.AddYears(Date.Today.Year - born.Year), 1, 0)).ToString()
    End Function
End Class
