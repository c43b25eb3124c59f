Imports System.Collections.Generic
Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Physiotherapy requests (physio_request), their diagnoses and their schedule rows
    ''' (physio_schedule). A schedule row has a result when resultentered is set. Physio codes
    ''' come as text; "" matches no request.
    ''' </summary>
    Public Class PhysiotherapyScheduleBLL

        ''' <summary>
        ''' Loadprocedures and Loadproceduresip both return this list, the full set of procedures
        ''' sorted by description, whatever arguments they are given.
        ''' </summary>
        Private Const ProcedureList As String = "SELECT pd_code, pdc_desc FROM physio_procedure ORDER BY pdc_desc"
        ''' <summary>
        ''' This fragment only works inside a query that groups physio_schedule rows under the alias
        ''' s. bool_or gives 'Y' when any row in the group has resultentered set, so one saved
        ''' result marks the whole date or session. The stop date is the latest in the group.
        ''' </summary>
        Private Const HasResult As String = "CASE WHEN bool_or(s.resultentered IS NOT NULL) THEN 'Y' ELSE 'N' END AS phy_resultstatus, max(s.phy_stopdate) AS phy_stopdate"

        ''' <summary>
        ''' The scalar subquery gives NULL when no setting row has the name, and COALESCE then
        ''' returns missing. A row whose value is NULL also yields missing. Each name must have at
        ''' most one row, because a scalar subquery that returns more than one row fails in
        ''' PostgreSQL.
        ''' </summary>
        Private Shared Function Setting(name As String, missing As String) As String
            Return Db.Scalar("SELECT COALESCE((SELECT value FROM setting WHERE name = @p0), @p1)", name, missing)
        End Function

        Public Function Loadsessionlist(filter As String) As DataTable
            ' Every session is returned in serial-number order; filter plays no part in the query.
            Return Db.Table("SELECT psn_slno, psc_desc FROM physio_session ORDER BY psn_slno")
        End Function

        ''' <summary>Active requests of the patient for that visit or admission date made by another doctor.</summary>
        Public Function CheckScheduleStatus(ptNo As String, dt As Date, doCode As String) As DataTable
            ' @p1 is used twice, so a request matches when either its visit date or its admission
            ' date equals dt. The doctor's own requests and inactive or cancelled ones are left
            ' out.
            Return Db.Table("SELECT d.doc_name, r.physiocode FROM physio_request r JOIN doctor d ON d.do_code = r.do_code " &
                "WHERE r.pt_no = @p0 AND (r.visit_date = @p1 OR r.admission_date = @p1) AND r.do_code <> @p2 AND r.phc_status = 'Y' AND r.phc_cancel = 'N'", ptNo, dt, doCode)
        End Function

        Public Function getparameterAUTOSCHEDULEIPDEFAULT() As String
            ' "N" is returned when the setting is absent.
            Return Setting("AUTOSCHEDULEIPDEFAULT", "N")
        End Function

        Public Function getdefaultphysiodoc() As String
            ' "" is returned when unset, and LoadPhysioTherapy presets the therapist only for a
            ' non-empty code.
            Return Setting("DEFAULTPHYSIODOC", "")
        End Function

        Public Function Loadprocedures(ptNo As String, visitNo As String) As DataTable
            Return Db.Table(ProcedureList)
        End Function

        Public Function Loadproceduresip(doCode As String, x As String) As DataTable
            ' This gives the same rows as Loadprocedures.
            Return Db.Table(ProcedureList)
        End Function

        ''' <summary>The request's procedures of that date (of one session unless sessionCode is "").</summary>
        Public Function getprevprocedures(physioCode As String, dt As Date, sessionCode As String) As DataTable
            ' An empty sessionCode turns the session test off. Otherwise it is compared with
            ' psn_slno cast to text. The combined column is code~remarks~description, with a null
            ' remark becoming empty, so P1 with no remark and description Walk gives "P1~~Walk".
            Return Db.Table("SELECT s.pd_code, p.pdc_desc, s.phy_remarks, s.phy_resultstatus, s.phy_stopdate, s.phy_continuedate, s.prc_cancel, s.resultentered, " &
                "s.pd_code || '~' || COALESCE(s.phy_remarks, '') || '~' || p.pdc_desc AS physiotherapy_procedure " &
                "FROM physio_schedule s JOIN physio_procedure p ON p.pd_code = s.pd_code " &
                "WHERE s.physiocode = @p0 AND s.phy_date = @p1 AND (@p2 = '' OR s.psn_slno::text = @p2) ORDER BY s.psn_slno, p.pdc_desc", Db.Code(physioCode), dt, sessionCode)
        End Function

        Public Function getreferenceremark(visitNo As String) As DataTable
            ' The LEFT JOIN keeps a referral whose requesting doctor has no doctor row; doc_name
            ' is then null.
            Return Db.Table("SELECT v.vrc_remarks, d.doc_name, v.vrc_reqby FROM visit_referral v LEFT JOIN doctor d ON d.do_code = v.vrc_reqby WHERE v.vsc_slno = @p0", visitNo)
        End Function

        ''' <summary>The doctor's requests for the patient of type opip ("O"/"I"), for visit or IP number visitOrIpNo unless "".</summary>
        Public Function GetPhysiotherapyRequest(ptNo As String, doCode As String, opip As String, visitOrIpNo As String, cancel As String) As DataTable
            ' When @p3 is "", the visit/IP filter is off. Otherwise @p3 is compared with vsc_slno
            ' for type O and with ip_no for any other type. The column named resultentered here is
            ' a count of schedule rows with a result, not a date. Placeholders follow argument
            ' order, so cancel is @p4.
            Return Db.Table("SELECT r.physiocode, r.phy_reqdate, r.phy_startdate, r.phy_enddate, d.doc_name, r.physio_docode, r.vsc_slno, r.treatment, r.phy_resultstatus, " &
                "(SELECT max(s.phy_stopdate) FROM physio_schedule s WHERE s.physiocode = r.physiocode) AS phy_stopdate, " &
                "(SELECT count(*) FROM physio_schedule s WHERE s.physiocode = r.physiocode AND s.resultentered IS NOT NULL) AS resultentered " &
                "FROM physio_request r LEFT JOIN doctor d ON d.do_code = r.physio_docode " &
                "WHERE r.pt_no = @p0 AND r.do_code = @p1 AND r.phc_type = @p2 AND r.phc_cancel = @p4 " &
                "AND (@p3 = '' OR @p3 = CASE r.phc_type WHEN 'O' THEN r.vsc_slno ELSE r.ip_no END) ORDER BY r.physiocode DESC", ptNo, doCode, opip, visitOrIpNo, cancel)
        End Function

        ''' <summary>The doctor's latest request for the patient, by visit (OP) or IP number when given.</summary>
        Public Function LoadDetails(ptNo As String, doCode As String, visitNo As String, ipNo As String, cancel As String, physioCode As String) As DataTable
            Return Db.Table("SELECT r.diagnosis, r.treatment, r.phy_startdate, r.phy_enddate, r.phn_duration, r.physiocode, r.physio_docode, d.doc_name AS docname, " &
                "r.phy_refdocode, r.phc_autogenscheduleip, r.phc_referedfrom FROM physio_request r LEFT JOIN doctor d ON d.do_code = r.phy_refdocode " &
                "WHERE r.pt_no = @p0 AND r.do_code = @p1 AND r.phc_cancel = @p4 AND (@p2 = '' OR (r.phc_type = 'O' AND r.vsc_slno = @p2)) " &
                "AND (@p3 = '' OR (r.phc_type = 'I' AND r.ip_no = @p3)) AND (@p5 = '' OR r.physiocode::text = @p5) ORDER BY r.physiocode DESC LIMIT 1",
                ptNo, doCode, visitNo, ipNo, cancel, physioCode)
        End Function

        Public Function Loadtreatment() As DataTable
            ' Treatments are returned sorted by description for the page's treatment list.
            Return Db.Table("SELECT tr_code, trc_desc FROM treatment ORDER BY trc_desc")
        End Function

        ''' <summary>All physio diagnoses; pdn_physiocode and pdc_remarks are set for those the request holds.</summary>
        Public Function LoadDiagnosis(doCode As String, physioCode As String) As DataTable
            ' The physio code test sits in the ON clause rather than in WHERE, so every diagnosis
            ' is still listed and only the request's own diagnoses get non-null link columns.
            Return Db.Table("SELECT g.diag_code, g.diag_desc, n.pdn_physiocode, n.pdc_remarks FROM physio_diagnosis g " &
                "LEFT JOIN physio_request_diagnosis n ON n.diag_code = g.diag_code AND n.pdn_physiocode = @p0 ORDER BY g.diag_desc", Db.Code(physioCode))
        End Function

        Public Function PhysiotherapyInsert(dto As PhysiotherapyScheduleDto, diagnoses As List(Of PhysiotherapyScheduleDiagnosisDto), procedures As List(Of PhysiotherapyprocedureDto), opip As String) As Boolean
            ' Type "" means the reschedule columns are never written on insert.
            Return Store(dto, diagnoses, procedures, "", True)
        End Function

        Public Function PhysiotherapyUpdate(dto As PhysiotherapyScheduleDto, diagnoses As List(Of PhysiotherapyScheduleDiagnosisDto), procedures As List(Of PhysiotherapyprocedureDto), opip As String, type As String) As Boolean
            ' Only type "RE" passes the reschedule doctor codes through to Store.
            Return Store(dto, diagnoses, procedures, type, False)
        End Function

        ''' <summary>
        ''' Writes the request, its diagnoses and its schedule in one transaction. An update keeps
        ''' the schedule rows that have a result and does not insert them again.
        ''' </summary>
        Private Function Store(d As PhysiotherapyScheduleDto, diagnoses As List(Of PhysiotherapyScheduleDiagnosisDto), procedures As List(Of PhysiotherapyprocedureDto), type As String, insert As Boolean) As Boolean
            ' Store has no False path: any failure leaves as an exception before Commit, and the
            ' Using block disposes the transaction and the connection.
            Using c = Db.Open(), t = c.BeginTransaction()
                ' On update the existing request code from the dto is the key for every statement
                ' that follows.
                Dim id As Integer = d.PhysioTherapyCode
                If insert Then
                    ' The insert writes only the identifying columns and takes the new key from
                    ' RETURNING. The shared UPDATE below then fills the rest, so insert and update
                    ' set the same columns.
                    id = Db.Run(c, "INSERT INTO physio_request (pt_no, phc_type, vsc_slno, visit_date, ip_no, admission_date, do_code) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6) RETURNING physiocode",
                        d.PtNo, d.PatientType, d.VisitSlno, d.VisitDate, d.IpNo, d.AdmissionDate, d.DocCode)
                Else
                    ' Diagnoses are replaced wholesale: all are deleted here and the list is
                    ' reinserted below.
                    Db.Run(c, "DELETE FROM physio_request_diagnosis WHERE pdn_physiocode = @p0", id)
                    ' Only schedule rows without a result are removed, so rows with entered
                    ' results survive the rewrite.
                    Db.Run(c, "DELETE FROM physio_schedule WHERE physiocode = @p0 AND resultentered IS NULL", id)
                End If
                ' COALESCE keeps the stored reschedule doctor codes whenever the passed value is
                ' NULL, which is the case for every type other than "RE".
                Db.Run(c, "UPDATE physio_request SET do_code = @p1, physio_docode = @p2, phy_startdate = @p3, phy_enddate = @p4, phn_duration = @p5, treatment = @p6, " &
                    "diagnosis = @p7, phc_referedfrom = @p8, phy_refdocode = @p9, phc_autogenscheduleip = @p10, phc_reqstatus = @p11, phy_resultstatus = @p12, phc_status = @p13, " &
                    "user_code = @p14, reschedulereqdoccode = COALESCE(@p15, reschedulereqdoccode), rescheduledoccode = COALESCE(@p16, rescheduledoccode) WHERE physiocode = @p0",
                    id, d.DocCode, d.PhysioDoCode, d.PhysioStartDate, d.PhysioEndDate, d.phyduration, d.Treatment, d.DiagnosisDescript, d.reffrom, d.refdocode,
                    d.autogenschedule, d.ReqStatus, d.PhyResultStatus, d.Status, d.UserCode, If(type = "RE", d.reschedulereqdoccode, Nothing), If(type = "RE", d.rescheduledoccode, Nothing))
                For Each g In diagnoses
                    ' The positional VALUES depends on the table's column order: physio code,
                    ' diagnosis code, then remark.
                    Db.Run(c, "INSERT INTO physio_request_diagnosis VALUES (@p0, @p1, @p2)", id, g.diagcode, g.diagremark)
                Next
                For Each p In procedures
                    ' NOT EXISTS skips a procedure already present for the same request, date,
                    ' session and code. For example, a kept row with a result for P1 on 01/03 in
                    ' session 1 is not duplicated, and repeats within the list are inserted once.
                    Db.Run(c, "INSERT INTO physio_schedule (physiocode, phy_date, psn_slno, pd_code, phy_remarks, phy_times) SELECT @p0, @p1, @p2, @p3, @p4, @p5 " &
                        "WHERE NOT EXISTS (SELECT 1 FROM physio_schedule WHERE physiocode = @p0 AND phy_date = @p1 AND psn_slno = @p2 AND pd_code = @p3)",
                        id, p.phydate, p.psn_slno, p.pd_code, p.ph_remark, p.times)
                Next
                ' Nothing is committed until the request, its diagnoses and all schedule rows have
                ' been written.
                t.Commit()
            End Using
            Return True
        End Function

        ''' <summary>Active requests of the patient whose start..end period holds the date.</summary>
        Public Function CheckPhysioRequestDuplication(ptNo As String, dt As Date, doCode As String) As Integer
            ' BETWEEN includes both ends, and a request with a null start or end date never
            ' counts. doCode does not narrow the count.
            Return Db.Scalar("SELECT count(*) FROM physio_request WHERE pt_no = @p0 AND @p1 BETWEEN phy_startdate AND phy_enddate AND phc_status = 'Y' AND phc_cancel = 'N'", ptNo, dt)
        End Function

        ''' <summary>One row per date and session of the request.</summary>
        Public Function GetprevScheduledates(ptNo As String, physioCode As String) As DataTable
            ' There is one row per date and session. prdata and prlist start empty and saved is 1
            ' for the page to fill or read. ORDER BY 1, 3 sorts by date, then session code. The
            ' request's start and end dates are repeated on every row as dd/mm/yyyy text.
            Return Db.Table("SELECT s.phy_date AS pdate, n.psc_desc AS sessionname, s.psn_slno AS sessioncode, '' AS prdata, '' AS prlist, 1 AS saved, " & HasResult & ", " &
                "s.physiocode, to_char(r.phy_startdate, 'DD/MM/YYYY') AS startdate, to_char(r.phy_enddate, 'DD/MM/YYYY') AS enddate " &
                "FROM physio_schedule s JOIN physio_request r ON r.physiocode = s.physiocode LEFT JOIN physio_session n ON n.psn_slno = s.psn_slno " &
                "WHERE r.pt_no = @p0 AND s.physiocode = @p1 GROUP BY s.phy_date, s.psn_slno, n.psc_desc, s.physiocode, r.phy_startdate, r.phy_enddate ORDER BY 1, 3",
                ptNo, Db.Code(physioCode))
        End Function

        ''' <summary>One row per date of the request; phy_times is the stored frequency.</summary>
        Public Function GetprevScheduledatesip(ptNo As String, physioCode As String) As DataTable
            ' max picks a single frequency when a date's rows differ.
            Return Db.Table("SELECT s.phy_date AS pdate, s.physiocode, max(s.phy_times) AS phy_times FROM physio_schedule s JOIN physio_request r ON r.physiocode = s.physiocode " &
                "WHERE r.pt_no = @p0 AND s.physiocode = @p1 GROUP BY s.phy_date, s.physiocode ORDER BY 1", ptNo, Db.Code(physioCode))
        End Function

        Public Function getresultstatus(physioCode As String, dt As Date) As Integer
            ' A count above zero means at least one procedure on that date has a result.
            Return Db.Scalar("SELECT count(*) FROM physio_schedule WHERE physiocode = @p0 AND phy_date = @p1 AND resultentered IS NOT NULL", Db.Code(physioCode), dt)
        End Function

        Public Function Loadfrequency() As DataTable
            ' Frequencies are sorted by serial number.
            Return Db.Table("SELECT pfn_slno, pfc_desc FROM physio_frequency ORDER BY pfn_slno")
        End Function

        Public Function Loadsession(frequencySlno As String) As DataTable
            ' The null status and stop-date columns give these rows the same column names as
            ' Loadprevsession's output, so both can bind to the same controls.
            Return Db.Table("SELECT n.psn_slno, n.psc_desc, NULL::text AS phy_resultstatus, NULL::text AS phy_stopdate FROM physio_frequency_session f " &
                "JOIN physio_session n ON n.psn_slno = f.psn_slno WHERE f.pfn_slno = @p0 ORDER BY n.psn_slno", Db.Code(frequencySlno))
        End Function

        Public Function Loadprevsession(physioCode As String, dt As Date) As DataTable
            ' Each session of the date gets one row, with the shared result flag and latest stop
            ' date from HasResult.
            Return Db.Table("SELECT s.psn_slno, n.psc_desc, " & HasResult & " FROM physio_schedule s LEFT JOIN physio_session n ON n.psn_slno = s.psn_slno " &
                "WHERE s.physiocode = @p0 AND s.phy_date = @p1 GROUP BY s.psn_slno, n.psc_desc ORDER BY 1", Db.Code(physioCode), dt)
        End Function

    End Class

End Namespace
