Imports System.Globalization
Imports Xunit

''' <summary>The page's jobs through the running site, each on rows the test puts into the database.</summary>
Public Class PageTests

    ''' <summary>
    ''' Read once, so every date the tests build and compare uses the same day.
    ''' </summary>
    Private Shared ReadOnly Today As Date = Date.Today

    ''' <summary>
    ''' Invariant dd/MM/yyyy, the form the page's date fields use, whatever the machine culture. For
    ''' example, 4 March 2030 becomes "04/03/2030".
    ''' </summary>
    Private Shared Function D(day As Date) As String
        Return day.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Query for an outpatient visit of doctor D1, dated today.
    ''' </summary>
    Private Shared Function Op(pt As String, visit As String) As String
        Return "OPIP=OP&Pt_No=" & pt & "&DoCode=D1&VisitNo=" & visit & "&VisitDate=" & D(Today)
    End Function

    ''' <summary>
    ''' Inserts the admission that the query names, admitted today. Each call adds a row, so call it
    ''' once per admission.
    ''' </summary>
    Private Shared Function Ip(pt As String, ipNo As String) As String
        Insert("ip_admission", New With {.ip_no = ipNo, .pt_no = pt, .ipd_date = Today})
        Return "OPIP=IP&Pt_No=" & pt & "&DoCode=D1&IpNo=" & ipNo & "&AdmitDate=" & D(Today)
    End Function

    Private Shared Function NewProcedure() As String
        ' A procedure with a unique code and a unique description. The code is read back from the
        ' inserted row.
        Return Insert("physio_procedure", New With {.pd_code = Key("P"), .pdc_desc = "Procedure " & Key()})("pd_code")
    End Function

    Private Shared Function NewSession() As String
        ' The next serial is computed as max+1 inside the insert and returned by RETURNING; an
        ' empty table gives 1. It is returned as text to match form values.
        Return Sql("INSERT INTO physio_session SELECT coalesce(max(psn_slno), 0) + 1, @p0 FROM physio_session RETURNING psn_slno", Key("S")).Rows(0)(0).ToString()
    End Function

    ''' <summary>A frequency whose sessions are the given ones.</summary>
    Private Shared Function NewFrequency(ParamArray sessions() As String) As String
        ' Same max+1 numbering for a frequency. The loop then links each given session to it.
        Dim code = Sql("INSERT INTO physio_frequency SELECT coalesce(max(pfn_slno), 0) + 1, @p0 FROM physio_frequency RETURNING pfn_slno", Key("F")).Rows(0)(0).ToString()
        For Each s In sessions
            Insert("physio_frequency_session", New With {.pfn_slno = CInt(code), .psn_slno = CInt(s)})
        Next
        Return code
    End Function

    ''' <summary>A request of doctor D1 saved from today for the given days, each day with the procedure and remark "slow".</summary>
    Private Shared Function SavedRequest(pt As String, type As String, visitOrIp As String, procedure As String, Optional days As Integer = 2) As String
        ' Type "O" fills vsc_slno and leaves ip_no null; "I" does the reverse. The end date is
        ' start + days - 1, so days = 2 covers today and tomorrow. The treatment includes pt so
        ' page text stays unique to each test.
        Dim code = Insert("physio_request", New With {.pt_no = pt, .phc_type = type, .vsc_slno = If(type = "O", visitOrIp, Nothing),
            .ip_no = If(type = "I", visitOrIp, Nothing), .visit_date = Today, .admission_date = Today, .do_code = "D1", .phy_startdate = Today,
            .phy_enddate = Today.AddDays(days - 1), .phn_duration = days, .treatment = "Heat " & pt})("physiocode")
        For i = 0 To days - 1
            ' One schedule row per day, with no session, so each day carries "procedure~slow".
            Insert("physio_schedule", New With {.physiocode = code, .phy_date = Today.AddDays(i), .pd_code = procedure, .phy_remarks = "slow"})
        Next
        ' Returned as text, because the page's hidden fields are compared as strings.
        Return code.ToString()
    End Function

    <Fact>
    Public Sub PageSendsAUserWhoIsNotSignedInToSignIn()
        ' Redirects are not followed and no sign-in cookie is sent, so the raw 302 can be
        ' inspected.
        Dim http As New Net.Http.HttpClient(New Net.Http.HttpClientHandler With {.AllowAutoRedirect = False})
        Dim r = http.GetAsync(If(Environment.GetEnvironmentVariable("PHYSIO_URL"), "http://127.0.0.1:8081") & "/EMR/Physiotherapy.aspx?" & Op(Key(), Key("V"))).Result
        Assert.Equal(Net.HttpStatusCode.Found, r.StatusCode)
        ' ReturnUrl carries the page path URL-encoded, so sign-in can send the user back.
        Assert.Contains("/SignIn.ashx?ReturnUrl=%2fEMR%2fPhysiotherapy.aspx", r.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub OutpatientVisitShowsConsultationReferralAndTherapists()
        Dim pt = Key(), visit = Key("V"), referrer = Key("D"), therapist = Key("T")
        Insert("doctor", New With {.do_code = therapist, .doc_name = "Therapist " & therapist, .is_physio = "Y"})
        Insert("doctor", New With {.do_code = referrer, .doc_name = "Referrer " & referrer})
        Dim opn = Insert("op_consultation", New With {.vsc_slno = visit, .pt_no = pt, .do_code = "D1"})("opn_key")
        Insert("op_consultation_icd", New With {.opn_key = opn, .icd_level = 1, .icd_code = "M54.5", .icd_desc = "Low back pain"})
        Insert("visit_referral", New With {.vsc_slno = visit, .vrc_reqby = referrer, .vrc_remarks = "Assess " & pt})
        ' Apostrophes and angle brackets check that the value in the single-quoted hidDesc
        ' attribute is HTML-encoded. It is decoded before the comparison.
        Dim treatment = "Ice 'n' heat <" & pt & ">"
        Insert("treatment", New With {.tr_code = pt, .trc_desc = treatment})
        Dim page As New PageClient
        page.Open(Op(pt, visit))
        Assert.Contains(treatment, Text.RegularExpressions.Regex.Matches(page.Html, "id=""hidDesc"" value='([^']*)'").Cast(Of Text.RegularExpressions.Match).Select(Function(m) Net.WebUtility.HtmlDecode(m.Groups(1).Value)))
        ' The diagnosis is shown as description(code), built from the level-1 ICD row of the
        ' visit's consultation.
        Assert.Equal("Low back pain(M54.5)", page.Fields("txtDiagnosis"))
        Assert.Equal("Referrer " & referrer, page.Fields("txtrefdoc"))
        Assert.Equal("1", page.Fields("reftype"))
        Assert.Contains("Assess " & pt, page.Html)
        ' A doctor flagged is_physio appears as a therapist option.
        Assert.Contains(">Therapist " & therapist & "</option>", page.Html)
    End Sub

    <Fact>
    Public Sub OutpatientVisitShowsItsSavedRequestAndSchedule()
        Dim pt = Key(), visit = Key("V"), procedure = NewProcedure(), evening = NewProcedure(), session = NewSession()
        Dim code = SavedRequest(pt, "O", visit, procedure)
        ' A second row on today with a session and remark "late", so today holds two rows.
        Insert("physio_schedule", New With {.physiocode = CInt(code), .phy_date = Today, .psn_slno = CInt(session), .pd_code = evening, .phy_remarks = "late"})
        ' Snapshot of the stored rows, used to show that a save without changes leaves the
        ' schedule as it was.
        Dim stored = Function() Sql("SELECT phy_date, psn_slno, pd_code, phy_remarks FROM physio_schedule WHERE physiocode = @p0 ORDER BY 1, 2", CInt(code)).
            Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
        Dim before = stored()
        Dim page As New PageClient
        page.Open(Op(pt, visit))
        Assert.Equal(code, page.Fields("hidPhysioCode"))
        Assert.Equal("Heat " & pt, page.Fields("txtTreatments"))
        ' txtEndDate holds the number of days (2), not a date.
        Assert.Equal("2", page.Fields("txtEndDate"))
        Assert.Contains("data-phycode='" & code & "'", page.Html)
        Assert.Equal({D(Today), D(Today), D(Today.AddDays(1))}, page.Values("rptr_load$", "hdndate"))
        ' Each row's list is code~remark. Today's two rows come first, then tomorrow's.
        Assert.Equal({procedure & "~slow", evening & "~late", procedure & "~slow"}, page.Values("rptr_load$", "hdnplist"))
        page.Click("btSave")
        Assert.Contains("ShowSuccess('Updated Physiotherapy.')", page.Html)
        Assert.Equal(before, stored())
    End Sub

    <Fact>
    Public Sub OutpatientVisitWarnsOfHolidayAndOfAnotherDoctorsRequest()
        Dim pt = Key(), hospital = Key("H"), other = Key("D")
        Insert("doctor", New With {.do_code = other, .doc_name = "Other " & other})
        Insert("hospital_holiday", New With {.ho_code = hospital, .hod_date = Today})
        Insert("physio_request", New With {.pt_no = pt, .phc_type = "O", .vsc_slno = Key("V"), .visit_date = Today, .do_code = other,
            .phy_startdate = Today, .phy_enddate = Today})
        ' Signs in with the holiday's hospital code, because the holiday applies to that hospital
        ' only.
        Dim page As New PageClient(hospital)
        page.Open(Op(pt, Key("V")))
        ' The other doctor's request covers today, so the page names that doctor.
        Assert.Contains("Already Given By Dr.Other " & other, page.Html)
        Assert.Contains(D(Today) & " is marked as holiday", page.Html)
    End Sub

    <Fact>
    Public Sub InpatientAdmissionShowsReferralAndOffersNewRequest()
        Dim pt = Key(), ipNo = Key("I"), referrer = Key("D")
        Insert("doctor", New With {.do_code = referrer, .doc_name = "Referrer " & referrer})
        Dim query = Ip(pt, ipNo)
        ' Referral serial by max+1. Passing it as CvSlno makes the page show the referrer and tick
        ' rbinternal.
        Dim cv = Sql("INSERT INTO ip_referral SELECT coalesce(max(cv_slno), 0) + 1, @p0, @p1, 'Mobilise' FROM ip_referral RETURNING cv_slno", ipNo, referrer).Rows(0)(0)
        Dim page As New PageClient
        page.Open(query & "&CvSlno=" & cv)
        Assert.Equal("Referrer " & referrer, page.Fields("txtrefdoc"))
        Assert.Contains("$('#rbinternal').attr('checked','checked');", page.Html)
        ' No btnNewReq yet, because the admission has no saved request.
        Assert.DoesNotContain("id=""btnNewReq""", page.Html)
        SavedRequest(pt, "I", ipNo, NewProcedure())
        page.Open(query)
        ' Once a request is saved, reopening without CvSlno offers btnNewReq.
        Assert.Contains("id=""btnNewReq""", page.Html)
    End Sub

    <Fact>
    Public Sub GenerateBuildsOneRowPerDayAndTickedSessionWithTheTickedProcedures()
        Dim procedure = NewProcedure(), session = NewSession()
        Dim page As New PageClient
        page.Open(Op(Key(), Key("V")))
        page.Fields("cmbSchType") = "D"
        ' Today to today+2 gives three daily rows.
        page.Fields("txtEDate") = D(Today.AddDays(2))
        page.Tick("rptSession", session)
        page.Tick("rptProcSelection", procedure)
        page.Click("btnGenerate")
        Assert.Equal({D(Today), D(Today.AddDays(1)), D(Today.AddDays(2))}, page.Values("rptr_load$", "hdndate"))
        Assert.Equal({session, session, session}, page.Values("rptr_load$", "hdnSessionCode"))
        ' Generated rows carry the ticked procedure with an empty remark, hence "code~".
        Assert.All(page.Values("rptr_load$", "hdnplist"), Sub(v) Assert.Equal(procedure & "~", v))
    End Sub

    <Fact>
    Public Sub GenerateTakesTheTickedWeekDaysOrTheIntervalUpToTheNumberOfTimes()
        Dim page As New PageClient
        page.Open(Op(Key(), Key("V")))
        ' Today to today+13 is fourteen days and holds exactly two Mondays, which chkWDay02
        ' selects.
        page.Fields("txtEDate") = D(Today.AddDays(13))
        page.Fields("chkWDay02") = "on"
        page.Click("btnGenerate")
        Dim mondays = page.Values("rptr_load$", "hdndate").Select(Function(v) Date.ParseExact(v, "dd/MM/yyyy", CultureInfo.InvariantCulture))
        Assert.Equal(2, mondays.Count())
        Assert.All(mondays, Sub(v) Assert.Equal(DayOfWeek.Monday, v.DayOfWeek))
        page.Fields("cmbSchType") = "M"
        page.Fields("txtIntervalDays") = "3"
        ' Interval 3 capped at 2 times gives today and today+3 and nothing more.
        page.Fields("txtNooftimes") = "2"
        page.Click("btnGenerate")
        Assert.Equal({D(Today), D(Today.AddDays(3))}, page.Values("rptr_load$", "hdndate"))
    End Sub

    <Fact>
    Public Sub SaveStoresTheGeneratedScheduleWithTheTherapist()
        Dim pt = Key(), procedure = NewProcedure(), therapist = Key("T")
        Insert("doctor", New With {.do_code = therapist, .doc_name = "Therapist " & therapist, .is_physio = "Y"})
        Dim page As New PageClient
        page.Open(Op(pt, Key("V")))
        page.Fields("cmbSchType") = "D"
        page.Fields("txtEDate") = D(Today.AddDays(1))
        page.Tick("rptProcSelection", procedure)
        page.Click("btnGenerate")
        ' Two days; the stored end date must then be today+1.
        page.Fields("txtEndDate") = "2"
        page.Fields("dpPhysioTherapist") = therapist
        page.Click("btSave")
        Assert.Contains("ShowSuccess('Updated Physiotherapy.')", page.Html)
        ' One row per schedule day, joined to its request, for the therapist and end-date checks.
        Dim rows = Sql("SELECT physio_docode, phy_enddate, pd_code FROM physio_request JOIN physio_schedule USING (physiocode) WHERE pt_no = @p0", pt).Rows
        Assert.Equal(2, rows.Count)
        Assert.Equal(therapist, rows(0)("physio_docode"))
        Assert.Equal(Today.AddDays(1), rows(0)("phy_enddate"))
        Assert.Equal(procedure, rows(1)("pd_code"))
    End Sub

    <Fact>
    Public Sub SaveRefusesNoRowsNoDaysReferralWithoutDoctorAndADuplicatePeriod()
        Dim pt = Key()
        SavedRequest(pt, "O", Key("V"), NewProcedure())
        Dim page As New PageClient
        page.Open(Op(pt, Key("V")))
        ' The refusals are checked in order: no generated rows, then no days, then reftype "2"
        ' without a doctor, then an overlapping period.
        page.Click("btSave")
        Assert.Contains("ShowError('Warning','No data to save');", page.Html)
        page.Fields("cmbSchType") = "D"
        ' An end date is not set, so generating gives a single row for today.
        page.Click("btnGenerate")
        page.Click("btSave")
        Assert.Contains("ShowError('Warning','Enter No of days.');", page.Html)
        page.Fields("txtEndDate") = "1"
        page.Fields("reftype") = "2"
        page.Click("btSave")
        Assert.Contains("ShowError('Warning','Enter Reference Doctor');", page.Html)
        page.Fields("reftype") = "3"
        page.Click("btSave")
        ' The existing request covers today under another visit key, so the overlap is found by
        ' patient and period.
        Assert.Contains("ShowError('Warning','Schedule already done for the period');", page.Html)
        ' Only the earlier request exists, so none of the refused saves stored anything.
        Assert.Equal(1, Sql("SELECT * FROM physio_request WHERE pt_no = @p0", pt).Rows.Count)
    End Sub

    <Fact>
    Public Sub RequestOnlySaveStoresOneDotRowADayFromTheStartDate()
        Dim pt = Key()
        Dim page As New PageClient
        ' RequestOnly=Y needs no generated rows, but it still refuses to save until a number of
        ' days is given.
        page.Open(Op(pt, Key("V")) & "&RequestOnly=Y")
        page.Fields("txtTreatments") = "Hot packs and stretching"
        page.Click("btSave")
        Assert.Contains("ShowError('Warning','No data to save');", page.Html)
        page.Fields("txtEndDate") = "3"
        page.Click("btSave")
        Assert.Contains("ShowSuccess('Updated Physiotherapy.')", page.Html)
        ' Status, days, end and row dates as days from today, procedure.
        Dim rows = Sql("SELECT concat_ws(' ', r.phy_resultstatus, r.phn_duration, r.phy_enddate - @p1::date, s.phy_date - @p1::date, s.pd_code) FROM physio_request r " &
            "JOIN physio_schedule s USING (physiocode) WHERE pt_no = @p0 ORDER BY s.phy_date", pt, Today).Rows
        ' Three days from today: status R, duration 3, end at offset 2, and one "." row per day at
        ' offsets 0, 1 and 2.
        Assert.Equal({"R 3 2 0 .", "R 3 2 1 .", "R 3 2 2 ."}, rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Assert.Equal({D(Today), D(Today.AddDays(1)), D(Today.AddDays(2))}, page.Values("rptr_load$", "hdndate"))
    End Sub

    <Fact>
    Public Sub NewRequestAsksFirstThenStartsANewSchedule()
        Dim pt = Key(), ipNo = Key("I")
        Dim query = Ip(pt, ipNo)
        Dim code = SavedRequest(pt, "I", ipNo, NewProcedure())
        Dim page As New PageClient
        page.Open(query)
        Assert.Equal(code, page.Fields("hidPhysioCode"))
        page.Fields("cmbSchType") = "D"
        page.Click("btnNewReq")
        ' The first click only asks. confirm_value returns as "N" until the user answers.
        Assert.Contains("Already schedule in the selected date. Do you want to continue?", page.Html)
        Assert.Equal("N", page.Fields("confirm_value"))
        page.Fields("confirm_value") = "Yes"
        page.Click("btnNewReq")
        ' After "Yes" the physiocode is cleared and a new, unsaved schedule starts today (hdnsaved
        ' "0").
        Assert.Equal("", page.Fields("hidPhysioCode"))
        Assert.Equal({D(Today)}, page.Values("rptr_load$", "hdndate"))
        Assert.Equal({"0"}, page.Values("rptr_load$", "hdnsaved"))
    End Sub

    ''' <summary>Opens a new admission and lists three days with their frequency and sessions.</summary>
    Private Shared Function InpatientDays() As PageClient
        Dim page As New PageClient
        page.Open(Ip(Key(), Key("I")))
        page.Fields("txtEndDate") = "3"
        ' Lists today through today+2 as three inpatient rows.
        page.Click("btloaddate")
        Return page
    End Function

    <Fact>
    Public Sub InpatientDatesListEachDayWithAFrequency()
        ' PageClient records a select only if it has an option, so at least one frequency must
        ' exist for selfrequency to appear.
        NewFrequency(NewSession())
        Dim page = InpatientDays()
        Assert.Equal({D(Today), D(Today.AddDays(1)), D(Today.AddDays(2))}, page.Values("rptr_ipload$", "hdndate"))
        Assert.Equal(3, page.Values("rptr_ipload$", "selfrequency").Length)
    End Sub

    <Fact>
    Public Sub FrequencyChangeLoadsThatDaysSessions()
        Dim s1 = NewSession(), s2 = NewSession(), frequency = NewFrequency(s1, s2)
        Dim page = InpatientDays()
        page.Fields("rptr_ipload$ctl02$selfrequency") = frequency
        page.Fields("hdniprowindex") = "1"
        page.Click("btnfreqchange")
        ' The frequency's sessions are loaded into that row in link order.
        Assert.Equal({s1, s2}, page.Values("rptr_ipload$ctl02$", "hdnsessioncode"))
    End Sub

    <Fact>
    Public Sub CopyGivesEveryDayTheFirstDaysSessionsAndProcedures()
        Dim frequency = NewFrequency(NewSession())
        Dim page = InpatientDays()
        page.Fields("rptr_ipload$ctl01$selfrequency") = frequency
        page.Fields("hdniprowindex") = "0"
        page.Click("btnfreqchange")
        ' Sets the first row's code~desc~remark, which btncopy spreads to every row.
        page.Fields(page.Fields.Keys.First(Function(k) k.StartsWith("rptr_ipload$ctl01$") AndAlso k.EndsWith("$hdncodedescremark"))) = "P1~~Ultrasound~"
        page.Click("btncopy")
        Assert.Equal({"P1~~Ultrasound~", "P1~~Ultrasound~", "P1~~Ultrasound~"}, page.Values("rptr_ipload$", "hdncodedescremark"))
    End Sub

    <Fact>
    Public Sub ChoosingAnEarlierRequestLoadsIt()
        Dim pt = Key(), visit = Key("V")
        Dim code = SavedRequest(pt, "O", visit, NewProcedure())
        Dim page As New PageClient
        page.Open(Op(pt, Key("V")))
        ' The earlier visit is offered by its serial, even though the page opened on another
        ' visit.
        Assert.Contains("data-vscslno='" & visit & "'", page.Html)
        page.Fields("hdnPrevVscSlno") = visit
        page.Click("btnLoaddata")
        Assert.Equal(code, page.Fields("hidPhysioCode"))
        Assert.Equal({D(Today), D(Today.AddDays(1))}, page.Values("rptr_load$", "hdndate"))
    End Sub

    <Fact>
    Public Sub ClearResetsTheSchedulingInputs()
        Dim session = NewSession()
        Dim page As New PageClient
        page.Open(Op(Key(), Key("V")))
        page.Fields("cmbSchType") = "M"
        page.Fields("txtIntervalDays") = "3"
        page.Fields("chkWDay01") = "on"
        page.Tick("rptSession", session)
        page.Click("btnClear")
        Assert.Equal("W", page.Fields("cmbSchType"))
        Assert.Equal("", page.Fields("txtIntervalDays"))
        ' A checkbox missing from Fields was not ticked, because PageClient skips unticked boxes.
        Assert.False(page.Fields.ContainsKey("chkWDay01"))
        Assert.DoesNotContain(page.Fields.Keys, Function(k) k.StartsWith("rptSession$") AndAlso k.EndsWith("$ChkSelect"))
    End Sub

    <Fact>
    Public Sub AnEarlierRequestsScheduleShowsItsProcedures()
        Dim pt = Key(), procedure = NewProcedure(), evening = NewProcedure()
        Dim code = SavedRequest(pt, "O", Key("V"), procedure)
        Insert("physio_schedule", New With {.physiocode = CInt(code), .phy_date = Today, .psn_slno = CInt(NewSession()), .pd_code = evening})
        Dim page As New PageClient
        page.Open(Op(pt, Key("V")))
        page.Fields("hidphyDetCode") = code
        page.Click("btnLoadDetails")
        Assert.Equal({D(Today), D(Today), D(Today.AddDays(1))}, page.Values("rptr_loadDet$", "hdndate"))
        ' This list shows code~ without the stored remark "slow". Today's two rows come before
        ' tomorrow's.
        Assert.Equal({procedure & "~", evening & "~", procedure & "~"}, page.Values("rptr_loadDet$", "hdnplist"))
    End Sub

    <Fact>
    Public Sub PageMethodsAnswerTheScript()
        Dim pt = Key(), procedure = NewProcedure()
        Dim code = SavedRequest(pt, "O", Key("V"), procedure)
        Dim page As New PageClient
        ' Two days from today give two RwData rows. Splitting on the marker yields one more piece
        ' than matches.
        Assert.Equal(2, page.Method("LoadList", New With {.paramData = New With {.sdate = D(Today), .noofday = "2"}}).Split({"class='RwData'"}, 0).Length - 1)
        Dim pick = New With {.paramData = New With {.visitslno = "", .ptno = pt, .docode = "D1", .OPIP = "OP"}}
        Assert.Contains("value='" & procedure & "'", page.Method("LoadProcedure", pick))
        Assert.Contains("value='" & procedure & "'", page.Method("LoadProcedureSelection", pick))
        ' Element 0 is the procedure table HTML, and element 1 is code~remark~description.
        Dim table = page.Method("CreateProcedureTable", New With {.paramData = New With {.pcode = code, .pdate = D(Today), .type = "OP", .mix = ""}})
        Assert.Contains("id='hidcode' runat='server' value='" & procedure & "'", table(0))
        Assert.Equal(procedure & "~slow~" & Sql("SELECT pdc_desc FROM physio_procedure WHERE pd_code = @p0", procedure).Rows(0)(0), table(1))
        ' Cancelling through the page method returns "Y" and sets phc_cancel.
        Assert.Equal("Y", page.Method("CancelSchedule", New With {.Phycode = code}))
        Assert.Equal("Y", Sql("SELECT phc_cancel FROM physio_request WHERE physiocode = @p0", CInt(code)).Rows(0)(0))
        ' A completed procedure whose cancel flag is "N" shows as completed.
        Dim done = NewProcedure()
        Insert("physio_schedule", New With {.physiocode = CInt(code), .phy_date = Today.AddDays(2), .pd_code = done, .phy_resultstatus = "Y", .prc_cancel = "N", .resultentered = Now})
        table = page.Method("CreateProcedureTable", New With {.paramData = New With {.pcode = code, .pdate = D(Today.AddDays(2)), .type = "OP", .mix = ""}})
        ' A resulted procedure renders its remark box disabled and shows the completed image.
        Assert.Contains("value='" & done & "'/></td><td style='width:50%;'><input type='text' runat='server' maxlength='250' disabled id='txtproremark'", table(0))
        Assert.Contains("id='imgcompleted'", table(0))
    End Sub

End Class
