Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    Public Class PhysiotherapyBLL

        Public Function PhysioTherapyDoctors(a As String, b As String) As DataTable
            ' Neither argument affects the result: every physio doctor, sorted by name.
            Return Db.Table("SELECT do_code, doc_name FROM doctor WHERE is_physio = 'Y' ORDER BY doc_name")
        End Function

        ''' <summary>Cancels the request unless one of its schedule rows has a result.</summary>
        Public Function CancelSchedule(physioCode As String) As Boolean
            ' The result check and the update run in one statement; RETURNING yields a row only
            ' for a request actually updated, so False means an unknown code or an existing
            ' result. Non-numeric text becomes code 0 through Db.Code.
            Return Db.Table("UPDATE physio_request r SET phc_cancel = 'Y' WHERE physiocode = @p0 AND NOT EXISTS " &
                "(SELECT 1 FROM physio_schedule s WHERE s.physiocode = r.physiocode AND s.resultentered IS NOT NULL) RETURNING physiocode", Db.Code(physioCode)).Rows.Count > 0
        End Function

    End Class

    Public Class DiagnosisBLL

        ''' <summary>ICD diagnoses of the patient's outpatient consultations (all when opnKey is 0).</summary>
        Public Function LoadDiagnosis(ptNo As String, opnKey As Integer, a As String, b As String) As DataTable
            ' When opnKey is 0, the @p1 = 0 test lets every consultation of the patient through;
            ' rows come grouped by consultation, then by ICD level.
            Return Db.Table("SELECT c.opn_key, i.icd_level, i.icd_code, i.icd_desc FROM op_consultation c JOIN op_consultation_icd i ON i.opn_key = c.opn_key " &
                "WHERE c.pt_no = @p0 AND (@p1 = 0 OR c.opn_key = @p1) ORDER BY c.opn_key, i.icd_level", ptNo, opnKey)
        End Function

    End Class

    Public Class OpConsultBLL

        Public Function GetOpConsultation(visitNo As String, ptNo As String, doCode As String, cancel As String) As OpConsultDto
            ' An aggregate query always returns one row, so Db.Scalar finds Rows(0), and COALESCE
            ' turns no match into 0.
            Return New OpConsultDto With {.OpnKey = Db.Scalar("SELECT COALESCE(max(opn_key), 0) FROM op_consultation WHERE vsc_slno = @p0 AND pt_no = @p1 AND do_code = @p2 AND opc_cancel = @p3",
                visitNo, ptNo, doCode, cancel)}
        End Function

    End Class

    Public Class IPConsultBLL

        Public Function Get_IPAdmissDetails(ipNo As String) As DataTable
            Return Db.Table("SELECT * FROM ip_admission WHERE ip_no = @p0", ipNo)
        End Function

        Public Function GetReferrenceTransferDetails(cvSlno As String, type As String) As DataTable
            ' The LEFT JOIN keeps referrals whose doctor is not in the doctor table, with doctor
            ' then DBNull.
            Return Db.Table("SELECT d.doc_name AS doctor, r.do_code AS docode, r.remarks FROM ip_referral r LEFT JOIN doctor d ON d.do_code = r.do_code WHERE r.cv_slno = @p0", Db.Code(cvSlno))
        End Function

    End Class

    Public Class AppointmentBLL

        Public Function GetHospitalHolidays(hoCode As String) As DataTable
            ' One row per holiday date of the given hospital code.
            Return Db.Table("SELECT hod_date FROM hospital_holiday WHERE ho_code = @p0", hoCode)
        End Function

    End Class

End Namespace
