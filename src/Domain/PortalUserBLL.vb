Namespace Cylaza.Mediware.CAS.Domain
    ' A portal user's account: the hospital's portal settings, and the patients linked to the account.
    Public Class PortalUserBLL

        Private Const NextMember As String = "(SELECT COALESCE(MAX(ppn_memberslno), 0) + 1 FROM portal_patient WHERE pun_code = @p0)"

        ''' <summary>
        ''' Aliases each column to the upper-case name that callers read from the table. A hospital
        ''' with no settings row gives an empty table.
        ''' </summary>
        Public Function GetPortalSettings(ByVal hoCode As String) As DataTable
            Return PortalDb.Table("SELECT psc_distributed AS ""PSC_DISTRIBUTED"", psc_allowregistration AS ""PSC_ALLOWREGISTRATION""," &
                " psc_enablemobilevalidation AS ""PSC_ENABLEMOBILEVALIDATION"", psn_validmobiledigits AS ""PSN_VALIDMOBILEDIGITS""," &
                " psc_defcountrycode AS ""PSC_DEFCOUNTRYCODE"", psc_enablebbdonar AS ""PSC_ENABLEBBDONAR""" &
                " FROM portal_settings WHERE ho_code = @p0", hoCode)
        End Function

        ' The account's patients, active and inactive; DNC_CODE is -1 for a patient who is no donor.
        Public Function GetLinkedPatients(ByVal punCode As String) As DataTable
            ' concat_ws skips NULL parts, so a missing address line leaves no stray ", ". The LEFT
            ' JOIN keeps patients with no bb_donor row, and COALESCE gives them -1.
            Return PortalDb.Table("SELECT p.pt_no AS ""PT_NO"", concat_ws(' ', p.ptc_title, p.ptc_ptname) AS ""PatientName""," &
                " concat_ws(', ', p.ptc_loadd1, p.ptc_loadd2, p.ptc_loadd3, p.ptc_loadd4, p.ptc_lopin) AS ""PtAddress""," &
                " p.ptd_dob AS ""PTD_DOB"", p.ptc_mobile AS ""PTC_MOBILE"", l.ppn_active AS ""PPN_ACTIVE""," &
                " l.ppn_memberslno AS ""PPN_MEMBERSLNO"", COALESCE(d.dnc_code, -1) AS ""DNC_CODE""" &
                " FROM portal_patient l JOIN patient p ON p.pt_no = l.pt_no LEFT JOIN bb_donor d ON d.pt_no = p.pt_no" &
                " WHERE l.pun_code = @p0 ORDER BY l.ppn_memberslno", punCode)
        End Function

        ' The patient with that number whose mobile and date of birth match those given: an empty
        ' mobile, or a date of Nothing, was not given.
        Public Function ValidatePatient(ByVal ptNo As String, ByVal mobile As String, ByVal dob As Date) As DataTable
            ' A dob of Nothing is sent as a NULL @p2, and the IS NULL test then skips the date
            ' check; an empty mobile skips the mobile check the same way. If both are skipped, the
            ' patient number alone decides the match. PtAge is the whole years that age() returns.
            Return PortalDb.Table("SELECT pt_no AS ""PT_NO"", ptc_title AS ""PTC_TITLE"", ptc_ptname AS ""PTC_PTNAME""," &
                " ptc_loadd1 AS ""PTC_LOADD1"", ptc_loadd2 AS ""PTC_LOADD2"", ptc_loadd3 AS ""PTC_LOADD3"", ptc_loadd4 AS ""PTC_LOADD4""," &
                " ptc_lopin AS ""PTC_LOPIN"", ptc_mobile AS ""PTC_MOBILE"", ptc_email AS ""PTC_EMAIL"", ptd_dob AS ""PTD_DOB""," &
                " date_part('year', age(ptd_dob))::integer AS ""PtAge"" FROM patient" &
                " WHERE pt_no = @p0 AND (@p1 = '' OR ptc_mobile = @p1) AND (@p2::date IS NULL OR ptd_dob = @p2::date)",
                ptNo, mobile, If(dob = Nothing, Nothing, CObj(dob)))
        End Function

        ' Links the patient SubPatientNo to the account as its next member, active.
        Public Function AddPatientToAccount(ByVal dto As PortalUserDto) As Boolean
            ' The member number is worked out inside the INSERT, so an account with members 1 and
            ' 2 gets 3. Returns True only when exactly one row went in.
            Return PortalDb.Execute("INSERT INTO portal_patient (pun_code, ppn_memberslno, pt_no, ppn_active)" &
                " VALUES (@p0, " & NextMember & ", @p1, 1)", dto.PunCode, dto.SubPatientNo) = 1
        End Function

        ''' <summary>
        ''' Writes Active as 1 or 0. The account, the member number and the patient must all match,
        ''' and True means at least one row changed.
        ''' </summary>
        Public Function InactiveActivePatientFromAccount(ByVal dto As PortalUserDto) As Boolean
            Return PortalDb.Execute("UPDATE portal_patient SET ppn_active = @p0 WHERE pun_code = @p1 AND ppn_memberslno = @p2 AND pt_no = @p3",
                If(dto.Active, 1, 0), dto.PunCode, dto.MemberID, dto.PatientNo) > 0
        End Function

        ' Registers the patient under a new number and links him to the account PunSlno: the new
        ' number as a String, or False when that fails.
        Public Function AddNewPatientToAccount(ByVal dto As PortalNewPatientDTO) As Object
            Try
                ' Runs as one statement. The CTE inserts the patient, numbered by the next value
                ' of the patient_no sequence and titled with the salutation's alias, and the outer
                ' INSERT links that number to the account. NULLIF stores empty optional fields as
                ' NULL, and Rows(0)(0) is the number that RETURNING gives.
                Return PortalDb.Table("WITH pt AS (INSERT INTO patient (pt_no, ptc_title, ptc_ptname, ptc_gender, ptd_dob," &
                    " ptc_mobile, ptc_email, ptc_phone, ptc_loadd1, ptc_loadd2, ptc_loadd3, ptc_loadd4, ptc_lopin, rg_code, nc_code)" &
                    " VALUES (nextval('patient_no')::text, (SELECT sa_alias FROM salutation WHERE sa_code = @p1), @p2, @p3, @p4," &
                    " @p5, @p6, NULLIF(@p7, ''), @p8, NULLIF(@p9, ''), NULLIF(@p10, ''), NULLIF(@p11, ''), NULLIF(@p12, '')," &
                    " NULLIF(@p13, ''), NULLIF(@p14, '')) RETURNING pt_no)" &
                    " INSERT INTO portal_patient (pun_code, ppn_memberslno, pt_no, ppn_active)" &
                    " SELECT @p0, " & NextMember & ", pt_no, 1 FROM pt RETURNING pt_no",
                    dto.PunSlno, dto.Salutation, dto.PtName, dto.Gender, dto.Dob, dto.Mobile, dto.Email, dto.Phone,
                    dto.Loadd1, dto.Loadd2, dto.Loadd3, dto.Loadd4, dto.LoPin, dto.City, dto.Nationality).Rows(0)(0).ToString()
            Catch ex As Exception
                ' Any failure, including a database error, is logged and returned as False in
                ' place of the number, so callers must check which type came back.
                Dim _logFun As New Core.GenFunction
                _logFun.AddToLogFile("Method : AddNewPatientToAccount , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns the portal user's display name, mobile, email and family name: one row, or none
        ''' for an unknown code.
        ''' </summary>
        Public Function UserDetails(ByVal punCode As String) As DataTable
            Return PortalDb.Table("SELECT puc_displayname AS ""PUC_DISPLAYNAME"", puc_mobile AS ""PUC_MOBILE"", puc_email AS ""PUC_EMAIL""," &
                " puc_familyname AS ""PUC_FAMILYNAME"" FROM portal_user WHERE pun_code = @p0", punCode)
        End Function

    End Class
End Namespace
