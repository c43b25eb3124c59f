Imports System.Collections.Generic
Imports System.Data
Imports Xunit

''' <summary>Rules of the data layer in src/Domain, on rows each test inserts with its own keys.</summary>
Public Class DomainTests

    Private Shared ReadOnly Day1 As New Date(2030, 3, 4)
    Private ReadOnly Bll As New PhysiotherapyScheduleBLL

    ''' <summary>
    ''' An outpatient schedule for doctor D1 and visit V1 over two days (Day1 and Day1+1,
    ''' phyduration 2). LoadDetails finds it again by patient, "D1" and "V1".
    ''' </summary>
    Private Shared Function Dto(pt As String) As PhysiotherapyScheduleDto
        Return New PhysiotherapyScheduleDto With {.PtNo = pt, .DocCode = "D1", .PatientType = "O", .VisitSlno = "V1", .VisitDate = Day1, .PhysioStartDate = Day1,
            .PhysioEndDate = Day1.AddDays(1), .phyduration = 2, .Treatment = "Heat", .Status = "Y", .PhyResultStatus = "N", .autogenschedule = "N"}
    End Function

    ''' <summary>
    ''' One procedure line with times fixed at 1. The first test passes code "." with an empty
    ''' remark as a day that has no real procedure.
    ''' </summary>
    Private Shared Function Proc(code As String, remark As String, day As Date) As PhysiotherapyprocedureDto
        Return New PhysiotherapyprocedureDto With {.pd_code = code, .ph_remark = remark, .phydate = day, .times = 1}
    End Function

    ''' <summary>
    ''' Writes physio_request directly, without the BLL, and returns the generated physiocode. The
    ''' period runs from Day1 to Day1+4, five days, and the duplicate test probes both ends of it.
    ''' </summary>
    Private Shared Function NewRequest(pt As String, Optional doc As String = "D1") As Integer
        Return Insert("physio_request", New With {.pt_no = pt, .phc_type = "O", .vsc_slno = "V1", .visit_date = Day1, .do_code = doc,
            .phy_startdate = Day1, .phy_enddate = Day1.AddDays(4)})("physiocode")
    End Function

    <Fact>
    Public Sub InsertedRequestReadsBack()
        ' Fresh keys keep this test's patient, procedures and diagnoses apart from rows written by
        ' other tests.
        Dim pt = Key(), p1 = Key("P"), g1 = Key("G"), g2 = Key("G")
        Insert("physio_procedure", New With {.pd_code = p1, .pdc_desc = "Ultrasound"})
        Insert("physio_diagnosis", New With {.diag_code = g1, .diag_desc = "Back pain"})
        Insert("physio_diagnosis", New With {.diag_code = g2, .diag_desc = "Neck pain"})
        Dim diags As New List(Of PhysiotherapyScheduleDiagnosisDto) From {New PhysiotherapyScheduleDiagnosisDto With {.diagcode = g1, .diagremark = "patient's left"}}
        ' Saves one chosen diagnosis (g1) and two procedure days: p1 with remark "slow" on Day1,
        ' and "." on Day1+1.
        Assert.True(Bll.PhysiotherapyInsert(Dto(pt), diags, New List(Of PhysiotherapyprocedureDto) From {Proc(p1, "slow", Day1), Proc(".", "", Day1.AddDays(1))}, "OP"))

        ' The physiocode read here is the key that every later read in this test uses.
        Dim r = Bll.LoadDetails(pt, "D1", "V1", "", "N", "").Rows(0)
        Assert.Equal("Heat", r("TREATMENT"))
        Assert.Equal(2, r("PHN_DURATION"))
        Dim code = r("PHYSIOCODE").ToString()
        Dim days = Bll.GetprevScheduledates(pt, code)
        ' One row per scheduled day in date order. Day1+1 is listed even though it holds only the
        ' "." line.
        Assert.Equal({Day1, Day1.AddDays(1)}, days.Rows.Cast(Of DataRow).Select(Function(d) CDate(d("PDATE"))))
        Assert.Equal("04/03/2030", days.Rows(0)("StartDate"))
        ' A day's procedure text is built as code~remark~description, with the description taken
        ' from physio_procedure.
        Assert.Equal(p1 & "~slow~Ultrasound", Bll.getprevprocedures(code, Day1, "").Rows(0)("PHYSIOTHERAPY_PROCEDURE"))
        ' Day1+1 holds only "." and getprevprocedures leaves it out, so nothing comes back.
        Assert.Empty(Bll.getprevprocedures(code, Day1.AddDays(1), "").Rows)
        ' The list also holds diagnoses that were not chosen. g2 is listed with a null physiocode,
        ' and g1 keeps its remark, apostrophe included.
        Dim list = Bll.LoadDiagnosis("D1", code)
        Assert.Equal("patient's left", list.Select("DIAG_CODE = '" & g1 & "'")(0)("PDC_REMARKS"))
        Assert.True(IsDBNull(list.Select("DIAG_CODE = '" & g2 & "'")(0)("PDN_PHYSIOCODE")))
    End Sub

    <Fact>
    Public Sub UpdateReplacesScheduleButKeepsResultedRows()
        Dim pt = Key(), p1 = Key("P"), p2 = Key("P")
        Insert("physio_procedure", New With {.pd_code = p1, .pdc_desc = "TENS"})
        Insert("physio_procedure", New With {.pd_code = p2, .pdc_desc = "Exercise"})
        Dim d = Dto(pt), none As New List(Of PhysiotherapyScheduleDiagnosisDto)
        Bll.PhysiotherapyInsert(d, none, New List(Of PhysiotherapyprocedureDto) From {Proc(p1, "", Day1), Proc(p2, "", Day1.AddDays(1))}, "OP")
        d.PhysioTherapyCode = Bll.LoadDetails(pt, "D1", "V1", "", "N", "").Rows(0)("PHYSIOCODE")
        ' Marks only p1's Day1 row as resulted, by setting resultentered directly.
        Sql("UPDATE physio_schedule SET resultentered = now() WHERE physiocode = @p0 AND pd_code = @p1", d.PhysioTherapyCode, p1)
        d.rescheduledoccode = "D9"

        Assert.True(Bll.PhysiotherapyUpdate(d, none, New List(Of PhysiotherapyprocedureDto) From {Proc(p1, "", Day1), Proc(p2, "", Day1.AddDays(2))}, "OP", "RE"))
        Dim days = Bll.GetprevScheduledates(pt, d.PhysioTherapyCode)
        ' Day1+1 is gone and Day1+2 is present, so rows without a result were replaced.
        Assert.Equal({Day1, Day1.AddDays(2)}, days.Rows.Cast(Of DataRow).Select(Function(x) CDate(x("PDATE"))))
        ' The kept Day1 row reports Y because its result was entered. The new day reports N.
        Assert.Equal({"Y", "N"}, days.Rows.Cast(Of DataRow).Select(Function(x) x("PHY_RESULTSTATUS").ToString()))
        ' Day1 holds exactly one procedure, so the resulted row and the resubmitted p1 were not
        ' both stored.
        Assert.Equal(1, Bll.getprevprocedures(d.PhysioTherapyCode, Day1, "").Rows.Count)
        Assert.Equal("D9", Sql("SELECT rescheduledoccode FROM physio_request WHERE physiocode = @p0", d.PhysioTherapyCode).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub DuplicateCheckCountsRequestsWhosePeriodHoldsTheDate()
        Dim pt = Key()
        NewRequest(pt)
        ' Asked as D2, the request of D1 still counts. Day1+4 is the last day of the period, so
        ' the end date is inclusive.
        Assert.Equal(1, Bll.CheckPhysioRequestDuplication(pt, Day1.AddDays(4), "D2"))
        ' Day1+5 lies outside the period, so the count is 0.
        Assert.Equal(0, Bll.CheckPhysioRequestDuplication(pt, Day1.AddDays(5), "D2"))
    End Sub

    <Fact>
    Public Sub CancelHidesRequestUnlessAResultIsEntered()
        ' Two requests for the same patient. Only "done" gets a schedule row with a result
        ' entered.
        Dim pt = Key(), free = NewRequest(pt), done = NewRequest(pt)
        Insert("physio_schedule", New With {.physiocode = done, .phy_date = Day1, .pd_code = "X", .resultentered = Date.Now})
        Dim phy As New PhysiotherapyBLL
        ' Cancelling succeeds only for the request that has no resulted schedule row; the next
        ' line shows the other is refused.
        Assert.True(phy.CancelSchedule(free.ToString()))
        Assert.False(phy.CancelSchedule(done.ToString()))
        ' Only "done" is still listed, so a cancelled request is hidden from
        ' GetPhysiotherapyRequest.
        Dim left = Bll.GetPhysiotherapyRequest(pt, "D1", "O", "", "N")
        Assert.Equal(1, left.Rows.Count)
        Assert.Equal(done, left.Rows(0)("PHYSIOCODE"))
    End Sub

    <Fact>
    Public Sub ScheduleStatusNamesAnotherDoctorsRequest()
        Dim pt = Key(), doc = Key("D")
        Insert("doctor", New With {.do_code = doc, .doc_name = "Dr A"})
        NewRequest(pt, doc)
        ' Asked as D2, the check names the doctor who owns the request that covers Day1.
        Assert.Equal("Dr A", Bll.CheckScheduleStatus(pt, Day1, "D2").Rows(0)("DOC_NAME"))
        ' Asked as the owning doctor, it returns no rows, so only other doctors' requests are
        ' reported.
        Assert.Empty(Bll.CheckScheduleStatus(pt, Day1, doc).Rows)
    End Sub

    <Fact>
    Public Sub ConvertToDateTakesOnlyTheExactFormat()
        Dim g As New GenFunction, d As Date
        ' The text must match the given format exactly. "04/03/2030" in dd/MM/yyyy gives 4 March
        ' 2030.
        Assert.True(g.ConvertToDate("04/03/2030", d, "dd/MM/yyyy"))
        Assert.Equal(Day1, d)
        Assert.False(g.ConvertToDate("2030-03-04", d, "dd/MM/yyyy"))
        ' Nothing is rejected with False rather than raising an error.
        Assert.False(g.ConvertToDate(Nothing, d, "dd/MM/yyyy"))
    End Sub

End Class
