' Fills the physiotherapy request page from query-string values and business-layer lookups, and
' locks schedule date boxes once a session has a result or a stop date. LoadPhysioTherapy binds
' the therapist list first, then branches on OPIP: OP works from a visit number, IP from an IpNo,
' and each branch binds the request repeater and fills the form from any saved details. When no
' details are saved, either branch calls LoadAllRequest and hides the preview button. The value
' left in hidPhysioCode by the branch then keys the later diagnosis lookup, so that step must run
' after the branch. Both methods log any exception and return False.
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Class EMR_Physiotherapy
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step finishes. Any exception is logged through GenFunction and
    ''' gives False, which can leave controls bound only up to the step that failed.
    ''' </summary>
    Private Function LoadPhysioTherapy() As Boolean
        Dim objPhysiotherapyBLL As PhysiotherapyBLL = New PhysiotherapyBLL()
        Dim objPhysioScheduleBLL As PhysiotherapyScheduleBLL = New PhysiotherapyScheduleBLL()
        Dim dtData As New DataTable
        Dim objdiagnosis = New DiagnosisBLL
        Dim dr As DataRow()
        Dim objOpconsultDto As New OpConsultDto
        Dim objOpconsult As OpConsultBLL = New OpConsultBLL
        Dim objGen As GenFunction = New GenFunction
        Dim datevisit As Date
        Dim j As Integer
        Dim StrPrevVisitNo As String = ""
        Try
            ''##To get the first attempt visit number,it is add on 23-11-2021
            If hdnPrevVscSlno.Value <> "" Then
                ' A value already kept in the hidden field wins over the VisitNo query value, so
                ' later calls use the first-attempt visit number.
                StrPrevVisitNo = hdnPrevVscSlno.Value
            Else
                StrPrevVisitNo = Request("VisitNo")
            End If
            dtData = objPhysiotherapyBLL.PhysioTherapyDoctors("", "")

            dpPhysioTherapist.DataSource = dtData
            dpPhysioTherapist.DataTextField = "DOC_NAME"
            dpPhysioTherapist.DataValueField = "DO_CODE"
            dpPhysioTherapist.DataBind()

            ' The default therapist is applied only after DataBind, so it picks from the bound
            ' items. A code that is not among DOC_NAME/DO_CODE rows makes the DropDownList throw,
            ' which ends in the Catch. Saved details further down can replace this choice.
            Dim strdefaultdocCode = objPhysioScheduleBLL.getdefaultphysiodoc()
            If strdefaultdocCode <> "" Then
                dpPhysioTherapist.SelectedValue = strdefaultdocCode
            End If

            '------------to carte new request enable disable 08-10-2021

            btnNewReq.Visible = False
            If Request("OPIP") = "OP" Then
                ' The visit date is parsed only as a check. A value such as "25/12/2021" passes,
                ' while "12/25/2021" fails dd/MM/yyyy and aborts the whole load through the Catch.
                If objGen.ConvertToDate(Request("VisitDate"), datevisit, "dd/MM/yyyy") Then
                Else
                    Throw New Exception("Invalid Visit Date")
                End If

                objOpconsultDto = objOpconsult.GetOpConsultation(StrPrevVisitNo, Request("pt_no"), Request("DoCode"), "N")
                dtData = objdiagnosis.LoadDiagnosis(Request("pt_no"), 0, "", "")


                If objOpconsultDto.OpnKey > 0 Then
                    ' Keeps only the diagnosis rows of this consultation's key, ordered by
                    ' ICD_LEVEL.
                    dr = dtData.Select("OPN_KEY=" & objOpconsultDto.OpnKey, "ICD_LEVEL asc")
                    For j = 0 To dr.Length - 1
                        ' Entries are joined with ", " as "desc(code)". For example, rows "Back
                        ' pain"/"M54.5" and "Sprain"/"S33" give "Back pain(M54.5), Sprain(S33)". A
                        ' null ICD_DESC adds an empty entry.
                        If txtDiagnosis.Value <> "" Then
                            txtDiagnosis.Value = txtDiagnosis.Value + ", " + IIf(IsDBNull(dr(j)("ICD_DESC")), "", dr(j)("ICD_DESC") & "(" & dr(j)("ICD_CODE").ToString().Trim() & ")")
                        Else
                            txtDiagnosis.Value = IIf(IsDBNull(dr(j)("ICD_DESC")), "", dr(j)("ICD_DESC") & "(" & dr(j)("ICD_CODE").ToString().Trim() & ")")
                        End If

                    Next
                End If


                dtData = objPhysioScheduleBLL.getreferenceremark(StrPrevVisitNo)

                ' A reference-remark row marks the request as an internal referral and fills the
                ' referring doctor's name and code. Saved details below may override both.
                If dtData.Rows.Count > 0 Then
                    txtrefremark.Value = dtData.Rows(0)("VRC_REMARKS").ToString()
                    rbinternal.Checked = True
                    rbexternal.Checked = False
                    rbnone.Checked = False
                    txtrefdoc.Value = dtData.Rows(0)("DOc_name").ToString()
                    hidDocCode.Value = dtData.Rows(0)("VRC_REQBY").ToString()
                End If

                Dim OpIp As String = ""
                ' This sits inside the OP branch, so OpIp always ends as "O" here.
                If Request("OPIP") = "OP" Then
                    OpIp = "O"
                Else
                    OpIp = "I"
                End If

                Dim DatReq As New DataTable
                DatReq = objPhysioScheduleBLL.GetPhysiotherapyRequest(Request("Pt_No"), Request("DoCode"), OpIp, StrPrevVisitNo, "N")

                rptPhysioData.DataSource = DatReq
                rptPhysioData.DataBind()

                dtData = objPhysioScheduleBLL.LoadDetails(Request("Pt_No"), Request("DoCode"), StrPrevVisitNo, "", "N", "")
                ' Saved details replace the diagnosis text built from the consultation above, as
                ' well as the referral fields taken from the remark.
                If dtData.Rows.Count > 0 Then
                    txtDiagnosis.Value = IIf(IsDBNull(dtData.Rows(0)("DIAGNOSIS")), "", dtData.Rows(0)("DIAGNOSIS"))
                    txtTreatments.Value = IIf(IsDBNull(dtData.Rows(0)("TREATMENT")), "", dtData.Rows(0)("TREATMENT"))

                    If IsDBNull(dtData.Rows(0)("PHY_STARTDATE")) = False Then
                        txtStartDate.Value = objGen.GetDateString(CType(dtData.Rows(0)("PHY_STARTDATE"), DateTime), "dd/MM/yyyy")
                    End If
                    If IsDBNull(dtData.Rows(0)("PHY_ENDDATE")) = False Then
                    End If
                    ' The end-date box receives the stored PHN_DURATION value, in the same way as
                    ' the IP branch.
                    txtEndDate.Value = IIf(IsDBNull(dtData.Rows(0)("PHN_DURATION")), "", dtData.Rows(0)("PHN_DURATION"))
                    hidPhysioCode.Value = IIf(IsDBNull(dtData.Rows(0)("PHYSIOCODE")), "", dtData.Rows(0)("PHYSIOCODE"))
                    dpPhysioTherapist.SelectedValue = IIf(IsDBNull(dtData.Rows(0)("PHYSIO_DOCODE")), "", dtData.Rows(0)("PHYSIO_DOCODE"))

                    txtrefdoc.Value = IIf(IsDBNull(dtData.Rows(0)("DOCNAME")), "", dtData.Rows(0)("DOCNAME"))
                    hidDocCode.Value = IIf(IsDBNull(dtData.Rows(0)("phy_refdocode")), "", dtData.Rows(0)("phy_refdocode"))
                    ' A null flag counts as "N", so only an explicit "Y" ticks auto-generate.
                    If IIf(IsDBNull(dtData.Rows(0)("PHC_AUTOGENSCHEDULEIP")), "N", dtData.Rows(0)("PHC_AUTOGENSCHEDULEIP")) = "Y" Then
                        chkautogenerate.Checked = True
                    Else
                        chkautogenerate.Checked = False
                    End If

                    ' Null or empty means no referral, "IN" means internal and "OUT" means
                    ' external. Any other value leaves the radio buttons as they already were,
                    ' which in OP may be internal from the remark.
                    If IIf(IsDBNull(dtData.Rows(0)("phc_referedfrom")), "", dtData.Rows(0)("phc_referedfrom")) = "" Then
                        rbnone.Checked = True
                    Else
                        If dtData.Rows(0)("phc_referedfrom").ToString() = "IN" Then
                            rbinternal.Checked = True
                            rbnone.Checked = False
                            rbexternal.Checked = False

                        ElseIf dtData.Rows(0)("phc_referedfrom").ToString() = "OUT" Then
                            rbexternal.Checked = True
                            rbinternal.Checked = False
                            rbnone.Checked = False
                        End If

                    End If

                Else
                    ' Clearing the code makes the diagnosis lookup below run with an empty physio
                    ' code.
                    hidPhysioCode.Value = ""
                    LoadAllRequest()
                    ' The second argument is passed as True, and the call hides the preview button
                    ' on the client because there is no saved request to preview.
                    RunScript("$('#btnPreview').hide();", True)
                End If
            ElseIf Request("OPIP") = "IP" Then

                ' For inpatients the details are keyed by IpNo instead of a visit number.
                dtData = objPhysioScheduleBLL.LoadDetails(Request("Pt_No"), Request("DoCode"), "", Request("IpNo"), "N", "")
                If dtData.Rows.Count > 0 Then
                    ' The new-request button appears only when saved details exist and the page
                    ' was not opened with CallFrom "RE".
                    If Request("CallFrom") <> "RE" Then
                        btnNewReq.Visible = True
                    End If
                    txtDiagnosis.Value = IIf(IsDBNull(dtData.Rows(0)("DIAGNOSIS")), "", dtData.Rows(0)("DIAGNOSIS"))
                    txtTreatments.Value = IIf(IsDBNull(dtData.Rows(0)("TREATMENT")), "", dtData.Rows(0)("TREATMENT"))
                    ' The If operator short-circuits, so CDate never sees DBNull. IIf would
                    ' evaluate both branches and would throw here.
                    txtStartDate.Value = If(IsDBNull(dtData.Rows(0)("PHY_STARTDATE")), "", CDate(dtData.Rows(0)("PHY_STARTDATE")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture))
                    txtEndDate.Value = IIf(IsDBNull(dtData.Rows(0)("PHN_DURATION")), "", dtData.Rows(0)("PHN_DURATION"))
                    hidPhysioCode.Value = IIf(IsDBNull(dtData.Rows(0)("PHYSIOCODE")), "", dtData.Rows(0)("PHYSIOCODE"))
                    dpPhysioTherapist.SelectedValue = IIf(IsDBNull(dtData.Rows(0)("PHYSIO_DOCODE")), "", dtData.Rows(0)("PHYSIO_DOCODE"))

                    txtrefdoc.Value = IIf(IsDBNull(dtData.Rows(0)("DOCNAME")), "", dtData.Rows(0)("DOCNAME"))
                    hidDocCode.Value = IIf(IsDBNull(dtData.Rows(0)("phy_refdocode")), "", dtData.Rows(0)("phy_refdocode"))
                    If IIf(IsDBNull(dtData.Rows(0)("PHC_AUTOGENSCHEDULEIP")), "N", dtData.Rows(0)("PHC_AUTOGENSCHEDULEIP")) = "Y" Then
                        chkautogenerate.Checked = True
                    Else
                        chkautogenerate.Checked = False
                    End If

                    If IIf(IsDBNull(dtData.Rows(0)("phc_referedfrom")), "", dtData.Rows(0)("phc_referedfrom")) = "" Then
                        rbnone.Checked = True
                    Else
                        If dtData.Rows(0)("phc_referedfrom").ToString() = "IN" Then
                            rbinternal.Checked = True
                            rbnone.Checked = False
                            rbexternal.Checked = False

                        ElseIf dtData.Rows(0)("phc_referedfrom").ToString() = "OUT" Then
                            rbexternal.Checked = True
                            rbinternal.Checked = False
                            rbnone.Checked = False
                        End If

                    End If

                    ' Within the IP branch OpIp always ends as "I".
                    Dim OpIp As String = ""
                    If Request("OPIP") = "OP" Then
                        OpIp = "O"
                    Else
                        OpIp = "I"
                    End If

                    Dim DatReq As New DataTable
                    DatReq = objPhysioScheduleBLL.GetPhysiotherapyRequest(Request("Pt_No"), Request("DoCode"), OpIp, Request("IpNo"), "N")

                    rptPhysioData.DataSource = DatReq
                    rptPhysioData.DataBind()

                Else
                    Dim OpIp As String = ""
                    If Request("OPIP") = "OP" Then
                        OpIp = "O"
                    Else
                        OpIp = "I"
                    End If

                    Dim DatReq As New DataTable
                    ' The request repeater is bound even when no details are saved, so earlier
                    ' requests still show.
                    DatReq = objPhysioScheduleBLL.GetPhysiotherapyRequest(Request("Pt_No"), Request("DoCode"), OpIp, Request("IpNo"), "N")

                    rptPhysioData.DataSource = DatReq
                    rptPhysioData.DataBind()

                    hidPhysioCode.Value = ""
                    LoadAllRequest()
                    RunScript("$('#btnPreview').hide();", True)
                End If

            End If



            dtData = objPhysioScheduleBLL.Loadtreatment()
            ' An empty treatment table hides the view button, and binding Nothing clears any items
            ' left from before.
            If dtData.Rows.Count > 0 Then
                rptTreatment.DataSource = dtData
                rptTreatment.DataBind()
            Else
                btnTreatmentsView.Visible = False
                rptTreatment.DataSource = Nothing
                rptTreatment.DataBind()
            End If

            ' The diagnosis list is keyed by the doctor and the physio code set above, which is ""
            ' when nothing was saved.
            dtData = objPhysioScheduleBLL.LoadDiagnosis(Request("DoCode"), hidPhysioCode.Value)
            If dtData.Rows.Count > 0 Then
                rptrdiagnosis.DataSource = dtData
                rptrdiagnosis.DataBind()
                ' When rows exist, the call clicks the add-diagnosis and close buttons on the
                ' client, in that order.
                RunScript("$('#btnadddiagnosis').click();$('#btndiagclose').click();", True)
            Else
                rptrdiagnosis.DataSource = Nothing
                rptrdiagnosis.DataBind()
            End If

            loadPrevReq()

            ' Request lookups ignore case, so "Callfrom" matches the CallFrom parameter tested
            ' earlier.
            If Request("Callfrom") = "RE" Then
                RunScript("$('#btclosers').show();$('#btnPrev').hide();$('#btnSkip').hide();", True)
            End If

            Return True
        Catch ex As Exception

            ' The log entry records the method name, the message and the raw URL of the current
            ' request.
            objGen.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function


    'Disabling the date field
    Function disabledate() As Boolean
        ' Each outer item of rptr_ipload is handled on its own. The item's date box is disabled
        ' when at least one of its schedule rows has result status "Y" or a non-blank stop date.
        ' For example, three rows with one stop date give k = 1, so the box is disabled. Nothing
        ' here re-enables a box.
        Dim rptrSchedule As Repeater
        Dim txtCaldate As HtmlInputText
        Try
            For ik = 0 To rptr_ipload.Items.Count - 1
                rptrSchedule = CType(rptr_ipload.Items(ik).FindControl("rptr_ipschedule"), Repeater)
                txtCaldate = CType(rptr_ipload.Items(ik).FindControl("txtphydate"), HtmlInputText)

                ' k counts the locked rows of this item only, because it is reset for each outer
                ' item.
                Dim k As Integer = 0
                Dim statusres As String
                Dim statuspt As String
                For kk = 0 To rptrSchedule.Items.Count - 1
                    statusres = CType(rptrSchedule.Items(kk).FindControl("hdnresultstatus"), HtmlInputHidden).Value
                    statuspt = CType(rptrSchedule.Items(kk).FindControl("hdnstopdate"), HtmlInputHidden).Value
                    ' Or does not short-circuit, so both hidden fields are read on every row. A
                    ' missing control throws and sends the method to the Catch.
                    If statusres.Trim = "Y" Or statuspt.Trim <> "" Then
                        k += 1
                    End If

                Next
                If k > 0 Then
                    txtCaldate.Disabled = True
                End If

            Next
            ' True means every item was checked. An exception stops the loop, so items after the
            ' failing one keep their current state.
            Return True
        Catch ex As Exception
            Dim objGen As GenFunction = New GenFunction
            objGen.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

End Class
