Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Unset Date fields stay Date.MinValue, which Db sends as NULL when they are passed as
    ''' parameters; unset strings are Nothing and likewise go as NULL.
    ''' </summary>
    Public Class PhysiotherapyScheduleDto
        Public PhysioTherapyCode, phyduration, psnslno As Integer
        Public PtNo, PatientType, VisitSlno, IpNo, cvslo, DocCode, PhysioDoCode, UserCode As String
        Public VisitDate, AdmissionDate, PhysioStartDate, PhysioEndDate As Date
        Public Treatment, DiagnosisDescript, reffrom, refdocode As String
        Public Status, ReqStatus, PhyResultStatus, autogenschedule As String
        Public reschedulereqdoccode, rescheduledoccode As String
    End Class

    Public Class PhysiotherapyScheduleDiagnosisDto
        Public diagcode, diagdesc, diagremark As String
    End Class

    Public Class PhysiotherapyprocedureDto
        Public pd_code, ph_remark As String
        Public phydate As Date
        Public times, psn_slno As Integer
    End Class

    ''' <summary>
    ''' OpnKey is 0 when GetOpConsultation finds no match, and LoadDiagnosis reads 0 as every
    ''' consultation of the patient.
    ''' </summary>
    Public Class OpConsultDto
        Public OpnKey As Integer
    End Class

End Namespace
