Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO



Partial Class EMR_Physiotherapy
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one schedule DTO, a diagnosis list and a procedure list from the page controls and
    ''' query string. It hands them to PhysiotherapyUpdate when hidPhysioCode holds an existing
    ''' code, or to PhysiotherapyInsert otherwise. It returns False on a bad start date, a blank day
    ''' count or any exception, which is logged. btSave_ServerClick decides what message to show
    ''' from that Boolean.
    ''' </summary>
    Function Save() As Boolean
        Dim GF As New GenFunction
        Dim PhysiotherapyScheduleBLL As New PhysiotherapyScheduleBLL
        Dim PhysiotherapyScheduleDto As New PhysiotherapyScheduleDto
        Dim PhysiotherapyScheduleDiagnosisDto As PhysiotherapyScheduleDiagnosisDto
        Dim PhysiotherapyScheduleDiagnosisDtoList As New List(Of PhysiotherapyScheduleDiagnosisDto)
        Dim PhysiotherapyprocedureDtoList As New List(Of PhysiotherapyprocedureDto)
        Dim sdate As Date = Nothing
        Dim dt As New Data.DataTable
        Dim IPConsultBLL As New IPConsultBLL

        Try
            PhysiotherapyScheduleDto.Treatment = txtTreatments.Value.Trim()

            ' An existing schedule takes its start date from txtStartDate and a new one from
            ' txtSDate. Either must parse as dd/MM/yyyy or nothing is saved.
            If hidPhysioCode.Value <> "" Then
                If (GF.ConvertToDate(txtStartDate.Value.Trim(), sdate, "dd/MM/yyyy")) Then

                    PhysiotherapyScheduleDto.PhysioStartDate = sdate
                Else
                    Return False
                End If

            Else
                If (GF.ConvertToDate(txtSDate.Value.Trim(), sdate, "dd/MM/yyyy")) Then


                    PhysiotherapyScheduleDto.PhysioStartDate = sdate

                Else
                    Return False
                End If
            End If

            Dim enddate As Date
            ' The day count is required. Convert.ToInt32 throws on a non-numeric value, and the
            ' Catch turns that into a False result.
            If txtEndDate.Value <> "" Then
                ' The provisional end date is the hdndate of the last repeater row. The procedure
                ' loop below can only move it later, and the final value is written back to
                ' PhysioEndDate after that loop. btSave_ServerClick rejects an empty repeater
                ' before calling Save, so Count - 1 is a valid index there.
                GF.ConvertToDate(DirectCast(rptr_load.Items(rptr_load.Items.Count - 1).FindControl("hdndate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim(), PhysiotherapyScheduleDto.PhysioEndDate, "dd/MM/yyyy")
                enddate = PhysiotherapyScheduleDto.PhysioEndDate
                PhysiotherapyScheduleDto.phyduration = Convert.ToInt32(txtEndDate.Value)
            Else
                RunScript("ShowError('Warning','Enter no of days.');", True)
                txtEndDate.Focus()
                Return False
            End If
            PhysiotherapyScheduleDto.PhysioDoCode = dpPhysioTherapist.SelectedValue
            PhysiotherapyScheduleDto.UserCode = Session("UserCode")
            PhysiotherapyScheduleDto.DocCode = Request.Item("DoCode")
            PhysiotherapyScheduleDto.PtNo = Request.Item("PT_NO")

            ' OP visits use hdnPrevVscSlno when it is set and fall back to the VisitNo query
            ' value. IP admissions look up the admission date instead. Any other OPIP value leaves
            ' visit, admission and patient type unset.
            If Request.Item("OPIP") = "OP" Then
                If hdnPrevVscSlno.Value <> "" Then
                    PhysiotherapyScheduleDto.VisitSlno = hdnPrevVscSlno.Value
                Else
                    PhysiotherapyScheduleDto.VisitSlno = Request.Item("VisitNo")
                End If
                GF.ConvertToDate(Request.Item("VisitDate"), PhysiotherapyScheduleDto.VisitDate, "dd/MM/yyyy")
                PhysiotherapyScheduleDto.PatientType = "O"
            ElseIf Request.Item("OPIP") = "IP" Then
                PhysiotherapyScheduleDto.IpNo = Request.Item("IpNo")
                ' Rows(0) throws when no admission row comes back, so an unknown IpNo ends in the
                ' Catch with a False result. The date is formatted and then parsed again to fit
                ' ConvertToDate's dd/MM/yyyy input.
                dt = IPConsultBLL.Get_IPAdmissDetails(Request.Item("IPNo"))

                Dim admissdate As String
                admissdate = CDate(dt.Rows(0).Item("IPD_DATE")).ToString("dd/MM/yyyy")

                Call GF.ConvertToDate(admissdate, PhysiotherapyScheduleDto.AdmissionDate, "dd/MM/yyyy")
                PhysiotherapyScheduleDto.PatientType = "I"
            End If
            ' Val returns 0 for the empty code of a new schedule, so inserts carry code 0.
            PhysiotherapyScheduleDto.PhysioTherapyCode = Val(hidPhysioCode.Value)
            PhysiotherapyScheduleDto.cvslo = Request.Item("cvslno")
            PhysiotherapyScheduleDto.Status = "Y"
            PhysiotherapyScheduleDto.autogenschedule = "N"
            PhysiotherapyScheduleDto.psnslno = 0

            If chksendrequest.Checked = True Then
                PhysiotherapyScheduleDto.ReqStatus = "Y"
            Else
                PhysiotherapyScheduleDto.ReqStatus = "N"
            End If

            If Request.Item("RequestOnly") = "Y" Then
                PhysiotherapyScheduleDto.PhyResultStatus = "R"
            Else
                PhysiotherapyScheduleDto.PhyResultStatus = "N"
            End If

            If chkautogenerate.Checked = True Then
                PhysiotherapyScheduleDto.autogenschedule = "Y"
            Else
                PhysiotherapyScheduleDto.autogenschedule = "N"
            End If
            PhysiotherapyScheduleDto.Treatment = txtTreatments.Value
            ' External referral wins if both radio buttons report checked. When neither is
            ' checked, reffrom is empty.
            If (rbexternal.Checked = True) Then
                PhysiotherapyScheduleDto.reffrom = "OUT"
            ElseIf (rbinternal.Checked = True) Then
                PhysiotherapyScheduleDto.reffrom = "IN"
            Else
                PhysiotherapyScheduleDto.reffrom = ""
            End If
            PhysiotherapyScheduleDto.refdocode = hidDocCode.Value
            Dim strdiag As String = ""
            ' Only ticked diagnosis rows are kept. DiagnosisDescript is rewritten on each hit with
            ' the comma-joined descriptions so far, so A then B gives "A,B". With nothing ticked
            ' it is never assigned.
            For D2 = 0 To rptrdiagnosis.Items.Count - 1
                If (DirectCast(rptrdiagnosis.Items(D2).FindControl("chkSelect"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True) Then
                    PhysiotherapyScheduleDiagnosisDto = New PhysiotherapyScheduleDiagnosisDto
                    PhysiotherapyScheduleDiagnosisDto.diagcode = DirectCast(rptrdiagnosis.Items(D2).FindControl("hiddiagc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    PhysiotherapyScheduleDiagnosisDto.diagdesc = DirectCast(rptrdiagnosis.Items(D2).FindControl("hiddiagDesc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                    If strdiag = String.Empty Then
                        strdiag = PhysiotherapyScheduleDiagnosisDto.diagdesc
                    Else
                        strdiag = strdiag + "," + PhysiotherapyScheduleDiagnosisDto.diagdesc
                    End If
                    PhysiotherapyScheduleDto.DiagnosisDescript = strdiag

                    PhysiotherapyScheduleDiagnosisDto.diagremark = DirectCast(rptrdiagnosis.Items(D2).FindControl("txtdiagremark"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    PhysiotherapyScheduleDiagnosisDtoList.Add(PhysiotherapyScheduleDiagnosisDto)
                End If
            Next

            ' Every repeater row adds at least one procedure DTO. Each DTO is tagged with the
            ' row's date and its session number from hdnSessionCode, which Val turns into 0 when
            ' blank.
            For i = 0 To rptr_load.Items.Count - 1
                If DirectCast(rptr_load.Items(i).FindControl("hdnmix"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then

                    ' hdnmix only decides whether the row has procedures; the pairs themselves are
                    ' read from hdnplist. loadPrevReq fills both with the same string.
                    Dim plist As String = DirectCast(rptr_load.Items(i).FindControl("hdnplist"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    Dim startdate As Date
                    If GF.ConvertToDate(DirectCast(rptr_load.Items(i).FindControl("hdndate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim(), startdate, "dd/MM/yyyy") Then
                    End If

                    ' Only rows with procedures can push the end date later. For example, if the
                    ' last row is 10/05 and a procedure row is dated 12/05, enddate moves to
                    ' 12/05.
                    If startdate > enddate Then
                        enddate = startdate
                    End If
                    ' hdnplist holds code~remark pairs joined by "~", as loadPrevReq builds them.
                    ' For "P1~warm up~P2~" the split gives four parts and two DTOs, the second
                    ' with an empty remark. An odd part count makes j + 1 run past the array, and
                    ' Save then returns False.
                    Dim str() As String = plist.Split("~")

                    For j = 0 To str.Length - 1 Step 2
                        Dim PhysiotherapyprocedureDto As New PhysiotherapyprocedureDto
                        PhysiotherapyprocedureDto.pd_code = str(j)
                        PhysiotherapyprocedureDto.ph_remark = str(j + 1)
                        PhysiotherapyprocedureDto.phydate = startdate
                        PhysiotherapyprocedureDto.times = 1
                        PhysiotherapyprocedureDto.psn_slno = Val(DirectCast(rptr_load.Items(i).FindControl("hdnSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                        PhysiotherapyprocedureDtoList.Add(PhysiotherapyprocedureDto)

                    Next
                ElseIf (Val(DirectCast(rptr_load.Items(i).FindControl("hdnsaved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) = 0 And hidPhysioCode.Value = "") Then
                    ' A row without procedures still gets one placeholder with code "." and an
                    ' empty remark, dated from its hdndate. CreateProcedureTable returns an empty
                    ' table for a date that holds a "." code.
                    Dim PhysiotherapyprocedureDto As New PhysiotherapyprocedureDto
                    Dim date1 As Date
                    GF.ConvertToDate(DirectCast(rptr_load.Items(i).FindControl("hdndate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim(), date1, "dd/MM/yyyy")
                    PhysiotherapyprocedureDto.pd_code = "."
                    PhysiotherapyprocedureDto.ph_remark = ""
                    PhysiotherapyprocedureDto.phydate = date1
                    PhysiotherapyprocedureDto.times = 1
                    PhysiotherapyprocedureDto.psn_slno = Val(DirectCast(rptr_load.Items(i).FindControl("hdnSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                    PhysiotherapyprocedureDtoList.Add(PhysiotherapyprocedureDto)
                Else
                    Dim PhysiotherapyprocedureDto As New PhysiotherapyprocedureDto
                    Dim Date1 As Date
                    GF.ConvertToDate(DirectCast(rptr_load.Items(i).FindControl("hdndate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim(), Date1, "dd/MM/yyyy")
                    PhysiotherapyprocedureDto.pd_code = "."
                    PhysiotherapyprocedureDto.ph_remark = ""
                    PhysiotherapyprocedureDto.phydate = Date1
                    PhysiotherapyprocedureDto.times = 1
                    PhysiotherapyprocedureDto.psn_slno = Val(DirectCast(rptr_load.Items(i).FindControl("hdnSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                    PhysiotherapyprocedureDtoList.Add(PhysiotherapyprocedureDto)
                End If
            Next
            ' Replaces the value parsed from the last row with the latest date seen in the loop.
            PhysiotherapyScheduleDto.PhysioEndDate = enddate

            If hidPhysioCode.Value <> "" Then
                Dim type As String = ""
                ' Only a call from RE with hdnchange set is sent as a reschedule. It records the
                ' requesting doctor from the query string and the rescheduling doctor from the
                ' session. Any other call passes an empty type.
                If Request.Item("Callfrom") = "RE" Then
                    If hdnchange.Value <> "" Then
                        type = "RE"
                        PhysiotherapyScheduleDto.reschedulereqdoccode = Request("DoCode")
                        PhysiotherapyScheduleDto.rescheduledoccode = Session("DoCode")
                    Else
                        type = ""
                    End If
                    PhysiotherapyScheduleDto.DocCode = Request("DoCode")
                End If

                If (PhysiotherapyScheduleBLL.PhysiotherapyUpdate(PhysiotherapyScheduleDto, PhysiotherapyScheduleDiagnosisDtoList, PhysiotherapyprocedureDtoList, Request.Item("OPIP"), type) = True) Then

                    Return True
                Else
                    Return False
                End If
            Else
                If (PhysiotherapyScheduleBLL.PhysiotherapyInsert(PhysiotherapyScheduleDto, PhysiotherapyScheduleDiagnosisDtoList, PhysiotherapyprocedureDtoList, Request.Item("OPIP")) = True) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            GF.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        Finally
            ' Runs on every exit path, including the early Return False lines, so the save button
            ' is re-enabled even when validation stops the save.
            Call RunScript("$('#btSave').removeAttr('disabled');", False)
        End Try
    End Function
    ''' <summary>
    ''' Validates in a fixed order and stops at the first failure with a warning. The checks are:
    ''' rows present, day count, a referring doctor when a referral type is chosen, then the OP
    ''' duplicate check. Only then does Save run, and either outcome reloads the schedule and the
    ''' previous-request grid.
    ''' </summary>
    Protected Sub btSave_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.ServerClick
        Dim GF As New GenFunction
        Dim PSBLL As New PhysiotherapyScheduleBLL
        Dim result As Integer
        Dim date1 As New Date
        Try
            If Request.Item("RequestOnly") = "Y" Then
                Loaddate()
            End If
            GF.ConvertToDate(txtSDate.Value.Trim(), date1, "dd/MM/yyyy")
            If rptr_load.Items.Count = 0 Then
                RunScript("ShowError('Warning','No data to save');", True) : Exit Sub
            End If
            If txtEndDate.Value.Trim() <> String.Empty Then
            Else
                RunScript("ShowError('Warning','Enter No of days.');", True) : Exit Sub
            End If
            ' When the referral warning stops the request, the client table is redrawn. The
            ' previous-request grid is rebound if loadPrevReq had set hdnPrevDetails to 1, and the
            ' auto-generate state is reapplied when its box is ticked.
            If rbexternal.Checked = True Or rbinternal.Checked = True Then
                If txtrefdoc.Value = String.Empty Then
                    RunScript("ShowError('Warning','Enter Reference Doctor');", True)
                    RunScript("$('#txtrefdoc').addClass('Mandatory');", True)
                    RunScript("$('#txtrefdoc').focus();", True)
                    If Request.Item("OPIP") = "IP" Then
                        RunScript("drawtableiponchange();", True)
                    Else
                        RunScript("drawtableiponchange();", True)
                    End If
                    If hdnPrevDetails.Value = 1 Then
                        loadPrevReq()
                    End If
                    If chkautogenerate.Checked = True Then
                        ipEnableAutoGenerated()
                    End If
                    Exit Sub
                End If
            End If

            ' The duplicate check runs only for OP and blocks only new schedules. A filled
            ' hidPhysioCode goes on to the update even when a schedule exists for the period.
            If Request.Item("OPIP") = "OP" Then
                result = PSBLL.CheckPhysioRequestDuplication(Request.Item("Pt_No"), date1, Request.Item("DoCode"))
                If result <> 0 And hidPhysioCode.Value = String.Empty Then
                    RunScript("ShowError('Warning','Schedule already done for the period');", True)
                    If Request.Item("OPIP") = "IP" Then
                        RunScript("drawtableiponchange();", True)
                    Else
                        RunScript("drawtableiponchange();", True)
                    End If
                    Exit Sub
                End If
            End If

            ' Both branches reload the schedule and the previous-request grid. Only success also
            ' reapplies the auto-generate state.
            If Save() = True Then
                RunScript("ShowSuccess('Updated Physiotherapy.');", True)
                LoadPhysioTherapy()
                loadPrevReq()
                If chkautogenerate.Checked = True Then
                    ipEnableAutoGenerated()
                End If
            Else
                RunScript("ShowError('Error','Failed to update Physiotherapy.');", True)
                LoadPhysioTherapy()
                loadPrevReq()
            End If
        Catch ex As Exception
            GF.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Save Physiotherapy.');", False)
            Exit Sub
        Finally
            ' Same re-enable as in Save, so the button also comes back after the early Exit Sub
            ' warnings.
            Call RunScript("$('#btSave').removeAttr('disabled');", False)
        End Try
    End Sub
    ''' <summary>
    ''' Binds rptr_load to the patient's previous schedule dates for hidPhysioCode. For each bound
    ''' row, it loads that date's procedures into the row's hidden fields and its divprlist display.
    ''' It always returns True. With no previous dates the repeater is bound empty and
    ''' hdnPrevDetails keeps its value.
    ''' </summary>
    Function loadPrevReq() As Boolean
        Dim dt As New Data.DataTable
        Dim dt1 As New Data.DataTable
        Dim GF As New GenFunction

        Dim BLL_schedule As New PhysiotherapyScheduleBLL

        dt = BLL_schedule.GetprevScheduledates(Request.Item("Pt_No"), hidPhysioCode.Value)
        If dt.Rows.Count > 0 Then
            rptr_load.DataSource = dt
            rptr_load.DataBind()
            ' Marks the grid as loaded so that btSave_ServerClick rebinds it after a referral
            ' warning.
            hdnPrevDetails.Value = 1
            RunScript("$('#btnPreview').show();", True)
            Dim strplist As String = ""
            Dim strtable As String = ""
            Dim date1 As Date
            ' Each row's procedures are fetched by its displayed date and its session code, so two
            ' sessions on one date stay apart.
            For j As Integer = 0 To rptr_load.Items.Count - 1 Step +1
                strplist = ""
                strtable = ""
                GF.ConvertToDate(DirectCast(rptr_load.Items(j).FindControl("txtphydate"), System.Web.UI.HtmlControls.HtmlInputText).Value, date1, "dd/MM/yyyy")
                dt1 = BLL_schedule.getprevprocedures(hidPhysioCode.Value, date1, DirectCast(rptr_load.Items(j).FindControl("hdnSessionCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                If dt1.Rows.Count > 0 Then
                    For Each dr As Data.DataRow In dt1.Rows
                        ' The "~" separator goes between pairs, not after the last one, so two
                        ' rows give "P1~a~P2~b". Save reads this as pairs at step 2. A null remark
                        ' becomes an empty part through Convert.ToString.
                        If strplist <> "" Then
                            strplist = strplist + "~"
                        End If
                        strplist = strplist & dr("pd_code") & "~" & Convert.ToString(dr("phy_remarks"))
                        ' Each procedure gets its own small table with a delete icon, and the
                        ' tables are appended one after another. Values are HTML-encoded here but
                        ' stored raw in strplist.
                        strtable = strtable + "<table id='temptable' class='temp' cellspacing='0' cellpadding='0' style='width: 100%;'>"
                        strtable = strtable + "<tbody>"
                        strtable = strtable + "  <tr>"
                        strtable = strtable + "    <td style='width: 40%;'>" & HttpUtility.HtmlEncode(Convert.ToString(dr("pdc_desc"))) & ""
                        strtable = strtable + "         <input type='hidden' id='hiddesc' value='" & HttpUtility.HtmlEncode(Convert.ToString(dr("pdc_desc"))) & "'>"
                        strtable = strtable + "         <input type='hidden' id='hidcode' value='" & HttpUtility.HtmlEncode(Convert.ToString(dr("pd_code"))) & "'>"
                        strtable = strtable + "     </td>"
                        strtable = strtable + "     <td style='width: 55%;'>"
                        strtable = strtable + "         <input type='text' maxlength='250' id='txtproremark' value='" & HttpUtility.HtmlEncode(Convert.ToString(dr("phy_remarks"))) & "'>"
                        strtable = strtable + "     </td>"
                        strtable = strtable + "     <td style='width: 5%;'>"
                        strtable = strtable + "         <div id='deldiv'>"
                        strtable = strtable + "             <img id='imgdel' src='../Img/Clear.png' alt='Delete' title='Delete'></div>"
                        strtable = strtable + "     </td>"
                        strtable = strtable + " </tr>"
                        strtable = strtable + "</tbody>"
                        strtable = strtable + "</table>"

                    Next
                End If

                ' hdnplist and hdnmix get the same string. A row with no procedures gets empty
                ' values, and Save then treats it as a placeholder row.
                CType(rptr_load.Items(j).FindControl("hdnplist"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = strplist
                CType(rptr_load.Items(j).FindControl("hdnmix"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = strplist
                CType(rptr_load.Items(j).FindControl("divprlist"), System.Web.UI.HtmlControls.HtmlGenericControl).InnerHtml = strtable
            Next
        Else
            rptr_load.DataSource = dt
            rptr_load.DataBind()
        End If

        ' Runs whether or not any previous dates were found.
        Call RunScript("drawtable();hidecopyall();", True)
        Return True
    End Function

End Class
