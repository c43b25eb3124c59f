Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Data
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Collections.Generic
Imports System.Web.Script.Serialization
Imports System.Linq
Imports System.Reflection

Partial Class EMR_Physiotherapy
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the inpatient day rows of rptr_ipload. The first day comes from txtStartDate and the
    ''' number of days from txtEndDate. When hidPhysioCode holds an existing schedule, its saved
    ''' dates are reused first and only the shortfall is added as new days. Each bound row then gets
    ''' a frequency list and a session table. The btSave button is re-enabled by the Finally block
    ''' on success and on failure.
    ''' </summary>
    Public Function LoaddateIP() As Boolean
        Dim dtDates As New DataTable
        Dim objBLLPhysioThera As New PhysiotherapyScheduleBLL
        Dim row As DataRow
        Dim ScheduleStartDate As Date = New Date()
        Dim EndDate As Date
        Dim ScheduleEndDate As Date
        Dim daystoAdd As Integer = 0
        Dim objGenFun As New GenFunction
        Dim ddlsessionList As New HtmlSelect
        Dim rptrSelect As New Repeater
        Dim dtsession As New DataTable
        Dim prevdate As Date
        Dim ResultStatus As Integer = 0
        Try
            ' EndDate is only seeded when the start date parses. With an existing schedule it may
            ' be replaced by the day after the last saved date.
            If objGenFun.ConvertToDate(txtStartDate.Value, ScheduleStartDate, "dd/MM/yyyy") = True Then
                EndDate = ScheduleStartDate
            End If
            If txtEndDate.Value <> "" Then
                ' txtEndDate is read as a count of days, not as a date. A non-numeric value
                ' throws, and the catch shows the load error.
                daystoAdd = Convert.ToInt32(txtEndDate.Value)
            End If
            If hidPhysioCode.Value <> "" Then
                dtDates = objBLLPhysioThera.GetprevScheduledatesip(Request("Pt_No"), hidPhysioCode.Value)
                If dtDates.Rows.Count > 0 Then
                    ' Example with more days asked than saved: 3 saved dates and 5 days asked.
                    ' Adding starts the day after the last saved PDATE, with 2 days left to add.
                    If daystoAdd > dtDates.Rows.Count Then
                        EndDate = dtDates.Rows(dtDates.Rows.Count - 1)("PDATE")
                        EndDate = EndDate.AddDays(1)
                        daystoAdd = daystoAdd - dtDates.Rows.Count
                    Else
                        ' Example with fewer days asked: 5 saved dates and 3 days asked. Only the
                        ' rows at indexes 4 and 3 are checked, and a row is dropped when its
                        ' result status is 0. The loop runs backwards so that removing a row does
                        ' not shift the indexes still to be visited.
                        For i As Integer = dtDates.Rows.Count - 1 To 0 Step -1
                            If i > daystoAdd - 1 Then
                                ResultStatus = objBLLPhysioThera.getresultstatus(hidPhysioCode.Value, dtDates.Rows(i)("PDATE"))
                                If ResultStatus = 0 Then
                                    dtDates.Rows.Remove(dtDates.Rows(i))
                                End If
                            End If
                        Next
                        ' When the saved dates cover the request, no new day is added below.
                        daystoAdd = 0
                    End If
                End If
            Else
                ' With no schedule code the table has no source columns, so the three columns the
                ' row-adding loop fills are created here.
                dtDates.Columns.Add("PDATE")
                dtDates.Columns.Add("physiocode")
                dtDates.Columns.Add("PHY_TIMES")
            End If

            If daystoAdd > 0 Then
                ' The loop stops before ScheduleEndDate, so exactly daystoAdd rows are added. The
                ' first row falls on EndDate itself.
                ScheduleEndDate = EndDate.AddDays(daystoAdd)
                While EndDate < ScheduleEndDate
                    row = dtDates.NewRow
                    row("PDATE") = EndDate
                    If hidPhysioCode.Value <> "" Then
                        ' With a schedule code set, physiocode takes the code as a Decimal. A
                        ' non-numeric code throws and ends the load in the catch.
                        row("physiocode") = Convert.ToDecimal(hidPhysioCode.Value)
                    Else
                        row("physiocode") = ""
                    End If

                    row("PHY_TIMES") = 0
                    dtDates.Rows.Add(row)
                    dtDates.AcceptChanges()
                    EndDate = EndDate.AddDays(1)
                End While
            End If
            ' The repeater must be bound before its items exist for the FindControl calls below.
            rptr_ipload.DataSource = dtDates
            rptr_ipload.DataBind()
            ' dtDates is reused to hold the frequency list. The same frequency table is bound to
            ' every row's selector.
            dtDates = objBLLPhysioThera.Loadfrequency()

            For index As Integer = 0 To rptr_ipload.Items.Count - 1
                ddlsessionList = CType(rptr_ipload.Items.Item(index).FindControl("selfrequency"), HtmlSelect)
                ddlsessionList.DataSource = dtDates
                ddlsessionList.DataTextField = "PFC_DESC"
                ddlsessionList.DataValueField = "PFN_SLNO"
                ddlsessionList.DataBind()
                If hidPhysioCode.Value <> "" Then
                    ' For an existing schedule, each row's selector is set to the frequency saved
                    ' in that row's hdnfrslno hidden field.
                    ddlsessionList.Value = CType(rptr_ipload.Items.Item(index).FindControl("hdnfrslno"), HtmlInputHidden).Value
                End If
                rptrSelect = CType(rptr_ipload.Items.Item(index).FindControl("rptr_ipschedule"), Repeater)
                If hidPhysioCode.Value <> "" Then
                    ' The row's saved date is read back from its hdndate field. Sessions saved for
                    ' that date win, and the frequency's default sessions are only a fallback.
                    objGenFun.ConvertToDate(CType(rptr_ipload.Items.Item(index).FindControl("hdndate"), HtmlInputHidden).Value.Trim, prevdate, "dd/MM/yyyy")
                    dtsession = objBLLPhysioThera.Loadprevsession(hidPhysioCode.Value, prevdate)
                    If dtsession.Rows.Count > 0 Then
                        rptrSelect.DataSource = dtsession
                        rptrSelect.DataBind()
                    Else
                        dtsession = objBLLPhysioThera.Loadsession(ddlsessionList.Value)
                        rptrSelect.DataSource = dtsession
                        rptrSelect.DataBind()
                    End If
                Else
                    dtsession = objBLLPhysioThera.Loadsession(ddlsessionList.Value)
                    rptrSelect.DataSource = dtsession
                    rptrSelect.DataBind()
                End If
            Next
            ' The minimize control is only shown when at least one day row was produced.
            If rptr_ipload.Items.Count() > 0 Then
                RunScript("$('#minimize').show();", True)
            End If
            RunScript("drawtableip();hidecopyall();", True)
            disabledate()
            Return True
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load physiotherapy datesip.');", False)
            Return False
        Finally
            RunScript("$('#btSave').removeAttr('disabled');", False)
        End Try
    End Function

    Protected Sub btloaddate_ServerClick(sender As Object, e As EventArgs) Handles btloaddate.ServerClick
        LoaddateIP()
    End Sub

    ''' <summary>
    ''' Rebinds the session table of the single inpatient row named by hdniprowindex, using that
    ''' row's currently selected frequency. The index string is converted to an Integer implicitly.
    ''' A blank, non-numeric or out-of-range value throws, and the catch shows the sessions error.
    ''' </summary>
    Public Function LoadsessionsonChange() As Boolean
        Dim objBLLPhysioThera As New PhysiotherapyScheduleBLL
        Dim ddlsessionList As New HtmlSelect
        Dim rptrSelect As New Repeater
        Dim dtsession As New DataTable
        Dim objGenFun As New GenFunction
        Try

            ddlsessionList = CType(rptr_ipload.Items.Item(hdniprowindex.Value.Trim).FindControl("selfrequency"), HtmlSelect)
            rptrSelect = CType(rptr_ipload.Items.Item(hdniprowindex.Value.Trim).FindControl("rptr_ipschedule"), Repeater)

            dtsession = objBLLPhysioThera.Loadsession(ddlsessionList.Value)
            rptrSelect.DataSource = dtsession
            rptrSelect.DataBind()
            RunScript("drawtableip();drawtableiponchange();", True)
            Return True
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load sessions.');", False)
            Return False
        Finally
            RunScript("$('#btSave').removeAttr('disabled');", False)
        End Try
    End Function
    Protected Sub btnfreqchange_ServerClick(sender As Object, e As EventArgs) Handles btnfreqchange.ServerClick
        ' gettablesforcopy is registered before the session reload queues its own drawing script.
        RunScript("gettablesforcopy();", True)
        LoadsessionsonChange()
    End Sub
    ''' <summary>
    ''' Copies the first inpatient row's frequency and its session remarks onto every row, the first
    ''' included.
    ''' </summary>
    Protected Sub btncopy_ServerClick(sender As Object, e As EventArgs) Handles btncopy.ServerClick
        Dim objBLLPhysioThera As New PhysiotherapyScheduleBLL
        Dim ddlsessionList As New HtmlSelect
        Dim rptrSelect As New Repeater
        Dim rptrSelect1 As New Repeater
        Dim dtsession As New DataTable
        Dim objGenFun As New GenFunction
        Dim row As DataRow
        Dim dtdata As New DataTable
        Try
            ' The copy only runs for a new schedule. With a schedule code set, only the Finally
            ' block runs.
            If hidPhysioCode.Value.Trim = "" Then
                dtdata.Columns.Add("PcodeLIST")
                ' Row 0 is the template. If rptr_ipload has no items, this throws and the catch
                ' shows the error.
                ddlsessionList = CType(rptr_ipload.Items.Item(0).FindControl("selfrequency"), HtmlSelect)

                rptrSelect = CType(rptr_ipload.Items.Item(0).FindControl("rptr_ipschedule"), Repeater)
                dtsession = objBLLPhysioThera.Loadsession(ddlsessionList.Value)
                Dim code As String = ddlsessionList.Value
                ' The remarks are captured from the first row's session items as they stand on
                ' postback, before any row is rebound.
                For Sessioncount As Integer = 0 To rptrSelect.Items.Count - 1
                    row = dtdata.NewRow
                    row("PcodeLIST") = CType(rptrSelect.Items.Item(Sessioncount).FindControl("hdncodedescremark"), HtmlInputHidden).Value.Trim()
                    dtdata.Rows.Add(row)
                    dtdata.AcceptChanges()

                Next
                For rowcount As Integer = 0 To rptr_ipload.Items.Count - 1
                    ddlsessionList = CType(rptr_ipload.Items.Item(rowcount).FindControl("selfrequency"), HtmlSelect)
                    ddlsessionList.Value = code
                    rptrSelect1 = CType(rptr_ipload.Items.Item(rowcount).FindControl("rptr_ipschedule"), Repeater)
                    rptrSelect1.DataSource = dtsession
                    rptrSelect1.DataBind()
                    Dim i1 As Integer = 0
                    ' Remarks are copied by position, with i1 stepping in line with Sessioncount.
                    ' If the reloaded sessions outnumber the captured remarks, dtdata.Rows(i1)
                    ' throws and the catch shows the error.
                    For Sessioncount As Integer = 0 To rptrSelect1.Items.Count - 1
                        CType(rptrSelect1.Items.Item(Sessioncount).FindControl("hdncodedescremark"), HtmlInputHidden).Value = dtdata.Rows(i1)("PcodeLIST")
                        i1 = i1 + 1
                    Next

                Next
                RunScript("drawtableipcopy();", True)


            End If

        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load sessions.');", False)
        Finally
            RunScript("$('#btSave').removeAttr('disabled');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the referral section when the page is opened with a CvSlno. The referral doctor,
    ''' doctor code and remarks come from the consult's transfer details, and DBNull columns are
    ''' skipped. No Return statement is reached, so callers always get the Boolean default False.
    ''' </summary>
    Public Function ReferenceDoc() As Boolean
        Dim dtdoc As New DataTable
        Dim objIPConsultBll As New IPConsultBLL
        Dim dtData As New DataTable
        Dim objBLLPhysioThera As New PhysiotherapyScheduleBLL
        Dim objGenFun As New GenFunction
        Try
            If Request("CvSlno") <> "" Then
                dtdoc = objIPConsultBll.GetReferrenceTransferDetails(Request("CvSlno"), "CV")
                dtData = objBLLPhysioThera.LoadDetails(Request("Pt_No"), Request("DoCode"), "", Request("IpNo"), "N", "")
                If dtdoc.Rows.Count > 0 Then
                    If Not IsDBNull(dtdoc.Rows(0)("Doctor")) Then
                        txtrefdoc.Value = dtdoc.Rows(0)("Doctor").ToString()
                    End If
                    If Not IsDBNull(dtdoc.Rows(0)("DoCode")) Then
                        hidDocCode.Value = dtdoc.Rows(0)("DoCode").ToString()
                    End If
                    If Not IsDBNull(dtdoc.Rows(0)("Remarks")) Then
                        txtrefremark.Value = dtdoc.Rows(0)("Remarks").ToString()
                    End If
                    If dtData.Rows.Count > 0 Then
                        ' IIf evaluates both branches, but only the DBNull test decides: a null
                        ' referred-from value compares as "". An empty value ticks rbnone.
                        If IIf(IsDBNull(dtData.Rows(0)("phc_referedfrom")), "", dtData.Rows(0)("phc_referedfrom")) = "" Then
                            rbnone.Checked = True
                        Else
                            RunScript("$('#txtrefdoc').removeAttr('disabled');", True)
                            RunScript("$('#txtrefdoc').addClass('Mandatory');", True)
                            RunScript("$('#rbinternal').attr('checked','checked');", True)
                        End If
                    Else
                        ' The internal-referral state is also set when no physiotherapy details
                        ' exist yet, and not only when a referred-from value is stored.
                        RunScript("$('#txtrefdoc').removeAttr('disabled');", True)
                        RunScript("$('#txtrefdoc').addClass('Mandatory');", True)
                        RunScript("$('#rbinternal').attr('checked','checked');", True)
                    End If
                End If
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Renders the patient's physiotherapy requests into divAllrequest as an HTML table, one
    ''' checkbox per request. Each checkbox carries the request, physiotherapist and visit keys as
    ''' data attributes for client script. On an exception, the Boolean default False is returned.
    ''' </summary>
    Public Function LoadAllRequest() As Boolean
        Dim objGenFun As New GenFunction
        Dim strdata As New System.Text.StringBuilder()
        Dim str As String = "O"
        Dim i As Integer = 0
        Try
            ' Any OPIP value other than "OP", including a missing one, queries inpatient requests.
            If Request("OPIP") = "OP" Then
                str = "O"
            Else
                str = "I"
            End If

            Dim dtPhyRequest As New DataTable
            Dim objBLLPhysioThera As New PhysiotherapyScheduleBLL
            dtPhyRequest = objBLLPhysioThera.GetPhysiotherapyRequest(Request("Pt_No"), Request("DoCode"), str, "", "N")
            ' With no requests, divAllrequest keeps whatever it already held.
            If dtPhyRequest.Rows.Count > 0 Then
                strdata.AppendLine("<table style='width:100%;' class='CommonTable F12' cellpadding='0' cellspacing='0'>")
                strdata.AppendLine("<thead><tr>")
                strdata.AppendLine("<th>Sl#</th>")
                strdata.AppendLine("<th>Req. Date</th>")
                strdata.AppendLine("<th>Start Date</th>")
                strdata.AppendLine("<th>End Date</th>")
                strdata.AppendLine("<th>Physiotherapist</th>")
                strdata.AppendLine("<th>Select</th>")
                strdata.AppendLine("</tr></thead>")
                strdata.AppendLine("<tbody>")
                For Each dr As DataRow In dtPhyRequest.Rows
                    ' i is a 1-based serial shown in the first column.
                    i = i + 1
                    strdata.AppendLine("<tr>")
                    strdata.AppendLine("<td>" & i & "</td>")
                    strdata.AppendLine("<td>" & objGenFun.GetDateString(dr("PHY_REQDATE"), "dd/MM/yyyy") & "</td>")
                    strdata.AppendLine("<td>" & objGenFun.GetDateString(dr("PHY_STARTDATE"), "dd/MM/yyyy") & "</td>")
                    strdata.AppendLine("<td>" & objGenFun.GetDateString(dr("PHY_ENDDATE"), "dd/MM/yyyy") & "</td>")
                    strdata.AppendLine("<td>" & dr("DOC_NAME") & "</td>")
                    strdata.AppendLine("<td><input type='checkbox' id='chkselect' class='clsSelect' data-physlno='" & dr("PHYSIOCODE") & "' ")
                    strdata.AppendLine(" data-phydocode='" & dr("PHYSIO_DOCODE") & "' data-vscslno='" & dr("VSC_SLNO") & "'  /></td>")
                    strdata.AppendLine("</td>")
                    strdata.AppendLine("</tr>")
                Next
                strdata.AppendLine("</tbody>")
                strdata.AppendLine("</table>")
                divAllrequest.InnerHtml = strdata.ToString()
            End If
            Return True
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Function
    Protected Sub btnLoaddata_ServerClick(sender As Object, e As EventArgs) Handles btnLoaddata.ServerClick
        LoadPhysioTherapy()

    End Sub


    ''' <summary>
    ''' Page method for client script that returns the procedure picker as an HTML table string. The
    ''' dictionary must contain visitslno, ptno, docode and OPIP. A missing key throws
    ''' KeyNotFoundException, which is logged, and "" is returned.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadProcedureSelection(ByVal paramData As Dictionary(Of String, String)) As String
        Dim objschedule As New PhysiotherapyScheduleBLL
        Dim strHTML As String = ""
        Dim objGenFun As New GenFunction
        Dim StrVno As String = ""
        Dim strpt_no As String = ""
        Dim strdocode As String = ""
        Dim dtProcedures As New DataTable
        Dim intcou As Integer = 0
        Try
            strHTML &= "<table id='tblproclist' class='CommonTable dataTable' width='100%' border='0' cellspacing='0'  style='width: 100%; padding:0px;margin-top:1px;' >"

            If paramData("visitslno") <> "" Then
                StrVno = paramData("visitslno").ToString.Trim
            End If
            If paramData("ptno") <> "" Then
                strpt_no = paramData("ptno").ToString.Trim
            End If
            If paramData("docode") <> "" Then
                strdocode = paramData("docode").ToString.Trim
            End If
            ' OP looks procedures up by patient and visit, and IP by doctor code. Any other OPIP
            ' leaves the empty table, which yields the "No data available" row.
            If paramData("OPIP").ToString().Trim = "OP" Then
                dtProcedures = objschedule.Loadprocedures(strpt_no, StrVno)
            ElseIf paramData("OPIP").ToString().Trim = "IP" Then
                dtProcedures = objschedule.Loadproceduresip(strdocode, "")
            End If

            If dtProcedures.Rows.Count > 0 Then

                strHTML = strHTML & "<tbody>"
                For Each row As Object In dtProcedures.Rows
                    intcou = intcou + 1
                    strHTML = strHTML & "<tr  class='RwData'><td id='thsl' class='tblRwIndx'>" & intcou & "</td>"
                    strHTML = strHTML & "<td>" & row("PDC_DESC") & "</td>"
                    strHTML = strHTML & "<td><input type='checkbox'   runat='server' id='chkpSelect'  /></td>"
                    ' The hidden inputs carry each procedure's code and description so the client
                    ' can read the ticked rows back.
                    strHTML = strHTML & "<td style='display:none;'><input type='hidden' id='hidprocode' runat='server' value='" & row("pd_code") & "'/><input type='hidden' id='hidproc' runat='server' value='" & row("PDC_DESC") & "'/></td>"
                    strHTML = strHTML & "</tr>"
                Next
                strHTML = strHTML & "</tbody>"
            Else
                strHTML = strHTML & "<tr><td colspan=4>No data available in table</td></tr>"
            End If
            strHTML = strHTML & "</table>"
            Return strHTML
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        End Try

    End Function

    Protected Sub btnGenerate_ServerClick(sender As Object, e As EventArgs) Handles btnGenerate.ServerClick
        Loaddate()
    End Sub

    ''' <summary>
    ''' Builds the outpatient schedule rows of rptr_load from the scheduling inputs: the dates from
    ''' txtSDate to txtEDate (every day, the ticked week days, or every txtIntervalDays days), at most
    ''' txtNooftimes dates when it is given, one row per ticked session, each with the ticked procedures.
    ''' A request-only call (RequestOnly=Y, no schedule section) gives one row a day from txtStartDate
    ''' for txtEndDate days, with no session and no procedure.
    ''' </summary>
    Public Function Loaddate() As Boolean
        Dim objGenFun As New GenFunction
        Dim dtDates As New DataTable
        Dim ScheduleStartDate, ScheduleEndDate, pdate As Date
        ' The array is indexed by pdate.DayOfWeek, where Sunday is 0. So chkWDay01 gates Sundays
        ' and chkWDay07 gates Saturdays.
        Dim weekDays() As HtmlInputCheckBox = {chkWDay01, chkWDay02, chkWDay03, chkWDay04, chkWDay05, chkWDay06, chkWDay07}
        Dim sessions As New List(Of String())
        Dim plist As String = ""
        Dim mix As String = ""
        Dim prlist As String = ""
        Dim interval As Integer = 1
        Dim count As Integer = 0
        ' Request-only mode skips sessions and procedures. In that mode it reads txtStartDate plus
        ' a day count, instead of the txtSDate and txtEDate range.
        Dim requestOnly As Boolean = Request.Item("RequestOnly") = "Y"
        Try
            If requestOnly Then
                ' ConvertToDate's result is ignored. When parsing fails, the start date keeps
                ' whatever value ConvertToDate leaves.
                objGenFun.ConvertToDate(txtStartDate.Value.Trim(), ScheduleStartDate, "dd/MM/yyyy")
                ' The count is inclusive: a start of 01/03 with txtEndDate 5 ends on 05/03. An
                ' empty count gives Val 0, an end date before the start, and no rows.
                ScheduleEndDate = ScheduleStartDate.AddDays(Val(txtEndDate.Value) - 1)
            Else
                objGenFun.ConvertToDate(txtSDate.Value.Trim(), ScheduleStartDate, "dd/MM/yyyy")
                objGenFun.ConvertToDate(txtEDate.Value.Trim(), ScheduleEndDate, "dd/MM/yyyy")
                ' The step only widens for type "M". Any other type, or an interval below 1, steps
                ' one day at a time.
                If cmbSchType.Value = "M" AndAlso Val(txtIntervalDays.Value) >= 1 Then interval = Val(txtIntervalDays.Value)
                For Each item As RepeaterItem In rptSession.Items
                    If CType(item.FindControl("ChkSelect"), HtmlInputCheckBox).Checked Then
                        sessions.Add({CType(item.FindControl("hdnSessionCode"), HtmlInputHidden).Value, CType(item.FindControl("hdnSessionDesc"), HtmlInputHidden).Value})
                    End If
                Next
                For Each item As RepeaterItem In rptProcSelection.Items
                    If CType(item.FindControl("ChkSelect"), HtmlInputCheckBox).Checked Then
                        Dim code As String = CType(item.FindControl("hdnPdcode"), HtmlInputHidden).Value
                        ' Example: ticked codes 10 and 12 give plist "10~~12~" and mix
                        ' "10~~Desc10~12~~Desc12~". The description for each code sits after its
                        ' double tilde in mix.
                        plist = plist & IIf(plist = "", "", "~") & code & "~"
                        mix = mix & code & "~~" & CType(item.FindControl("hdnPdcDesc"), HtmlInputHidden).Value & "~"
                    End If
                Next
            End If
            ' A blank session keeps one row per chosen date when no session is ticked.
            If sessions.Count = 0 Then sessions.Add({"", ""})
            If mix <> "" Then
                ' The procedure table is built once, from the first element CreateProcedureTable
                ' returns. Every row then shares it.
                prlist = CreateProcedureTable(New Dictionary(Of String, String) From {{"pcode", ""}, {"pdate", txtSDate.Value.Trim()}, {"type", ""}, {"mix", mix}})(0)
            End If

            For Each col As String In {"PDATE", "sessionName", "sessionCode", "prdata", "prlist", "saved", "PHY_RESULTSTATUS", "PHY_STOPDATE", "physiocode", "StartDate", "EndDate"}
                ' Only PDATE is typed as Date. The Rows.Add call below must pass values in this
                ' exact column order.
                dtDates.Columns.Add(col, If(col = "PDATE", GetType(Date), GetType(String)))
            Next
            pdate = ScheduleStartDate
            ' The txtNooftimes cap counts dates, not rows, and applies only outside request-only
            ' mode when it is 1 or more. Example: type W with Monday and Thursday ticked, a range
            ' starting on a Monday, a cap of 3 and two sessions gives Monday, Thursday and the
            ' next Monday, which is six rows.
            While pdate <= ScheduleEndDate AndAlso (requestOnly OrElse Val(txtNooftimes.Value) < 1 OrElse count < Val(txtNooftimes.Value))
                ' The weekday filter only applies to type "W". Other types take every stepped
                ' date.
                If requestOnly OrElse cmbSchType.Value <> "W" OrElse weekDays(pdate.DayOfWeek).Checked Then
                    count += 1
                    For Each session As String() In sessions
                        ' Each row is stored unsaved ("0"), with the physio code and the raw
                        ' txtSDate and txtEDate text. This holds even in request-only mode.
                        dtDates.Rows.Add(pdate, session(1), session(0), plist, prlist, "0", "", "", hidPhysioCode.Value, txtSDate.Value.Trim(), txtEDate.Value.Trim())
                    Next
                End If
                pdate = pdate.AddDays(interval)
            End While
            rptr_load.DataSource = dtDates
            rptr_load.DataBind()
            RunScript("drawtable();hidecopyall();", True)
            Return True
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load physiotherapy dates.');", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Binds rptProcSelection to the visit's procedures from the query string, with the same OP and
    ''' IP lookups as the page method. A missing OPIP makes ToString throw. That is logged, and the
    ''' repeater is left unbound.
    ''' </summary>
    Public Sub loadPhysioProcedures()
        Dim objschedule As New PhysiotherapyScheduleBLL
        Dim objGenFun As New GenFunction
        Dim StrVno As String = ""
        Dim strpt_no As String = ""
        Dim strdocode As String = ""
        Dim dtProcedures As New DataTable
        Try


            If Request("VisitNo") <> "" Then
                StrVno = Request("VisitNo")
            End If
            If Request("Pt_No") <> "" Then
                strpt_no = Request("Pt_No").ToString.Trim
            End If
            If Request("DoCode") <> "" Then
                strdocode = Request("DoCode").ToString.Trim
            End If
            If Request("OPIP").ToString().Trim = "OP" Then
                dtProcedures = objschedule.Loadprocedures(strpt_no, StrVno)
            ElseIf Request("OPIP").ToString().Trim = "IP" Then
                dtProcedures = objschedule.Loadproceduresip(strdocode, "")
            End If

            ' An OPIP other than OP or IP binds an empty table, so no procedure is listed.
            rptProcSelection.DataSource = dtProcedures
            rptProcSelection.DataBind()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Resets the outpatient scheduling inputs to a one-day weekly schedule for today and unticks
    ''' every session and procedure. Rows already generated in rptr_load are not touched.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        Try
            chkWDay01.Checked = False
            chkWDay02.Checked = False
            chkWDay03.Checked = False
            chkWDay04.Checked = False
            chkWDay05.Checked = False
            chkWDay06.Checked = False
            chkWDay07.Checked = False
            txtIntervalDays.Value = ""
            txtNooftimes.Value = ""
            ' The invariant culture keeps the "/" separator that the dd/MM/yyyy parsing in
            ' Loaddate expects, whatever the server culture.
            txtSDate.Value = Date.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtEDate.Value = txtSDate.Value
            cmbSchType.Value = "W"
            hidSession.Value = ""
            txtsessionSelect.Value = ""
            Dim i As Integer
            With rptSession
                For i = 0 To .Items.Count - 1
                    CType(.Items(i).FindControl("ChkSelect"), HtmlInputCheckBox).Checked = False
                Next
            End With
            With rptProcSelection
                For i = 0 To .Items.Count - 1
                    CType(.Items(i).FindControl("ChkSelect"), HtmlInputCheckBox).Checked = False
                Next
            End With
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns "Y" when the schedule is cancelled and "N" when the cancel reports failure. It
    ''' returns "" when an exception is logged, so client code can tell all three apart. With no
    ''' declared return type, the result is typed Object.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function CancelSchedule(ByVal Phycode As String)
        Dim objBll As New PhysiotherapyBLL
        Dim objGenFun As New GenFunction
        Try
            If objBll.CancelSchedule(Phycode) = True Then
                Return "Y"
            Else
                Return "N"
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        End Try
    End Function


End Class
