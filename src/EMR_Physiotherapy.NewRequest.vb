' Code-behind for a physiotherapy page that starts new requests and loads earlier schedule
' details. btnNewReq_ServerClick checks the entered date range against the first loaded schedule
' row and asks the user to confirm. The confirmation takes two postbacks and uses the
' confirm_value hidden field as shared state between server and browser: the first postback shows
' the dialog and stops, and the form is reset only when a later postback arrives with
' confirm_value set to "Yes". LoadPhyDetails fills rptr_loadDet with a patient's previous schedule
' dates and the procedures for each date, and btnLoadDetails calls it.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.HttpContext
Imports System.Web
Imports System.Data


Partial Class EMR_Physiotherapy
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Starts a new request after confirmation. The new range comes from txtSDate and txtEDate, and
    ''' the saved range comes from the repeater row's hidden fields, all parsed as dd/MM/yyyy text.
    ''' </summary>
    Protected Sub btnNewReq_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewReq.ServerClick
        Dim gen As New GenFunction()
        Dim dtpScheduleFromDate As Date
        Dim dtpToDate As Date
        Dim dtpFromDate As Date
        Dim dtpScheduleToDate As Date
        Try
            Dim rpt As Repeater = rptr_load
            gen.ConvertToDate(txtEDate.Value, dtpToDate, "dd/MM/yyyy")
            gen.ConvertToDate(txtSDate.Value, dtpFromDate, "dd/MM/yyyy")
            Dim Msgtext As String = ""
            ' The clash test runs when the repeater holds a row, and only the first row is compared:
            ' the saved rows all carry the same request's start and end dates. With no row, the
            ' plain new-request prompt is used.
            If rpt.Items.Count > 0 Then
                For itm As Integer = 0 To 0
                    gen.ConvertToDate(CType(rpt.Items(itm).FindControl("hdnEnddate"), HtmlInputHidden).Value, dtpScheduleToDate, "dd/MM/yyyy")
                    gen.ConvertToDate(CType(rpt.Items(itm).FindControl("hdnStartDate"), HtmlInputHidden).Value, dtpScheduleFromDate, "dd/MM/yyyy")
                    ' Both ranges are inclusive, so a saved schedule of 01/03 to 10/03 clashes
                    ' with a new request that starts on or before 10/03 and ends on or after 01/03.
                    ' Only rows whose hdnsaved parses to a number above zero count, and Val gives 0
                    ' for empty or non-numeric text.
                    If (dtpFromDate <= dtpScheduleToDate And dtpToDate >= dtpScheduleFromDate) And Val(CType(rpt.Items(itm).FindControl("hdnsaved"), HtmlInputHidden).Value) > 0 Then

                        ' An empty confirm_value means the user has not been asked yet. The
                        ' message is written to divNewRequest both on the server and by script,
                        ' the dialog is opened, and the field is set to "N" on both sides so the
                        ' check below ends this postback.
                        If confirm_value.Value = "" Then
                            Msgtext = "Already schedule in the selected date. Do you want to continue?"
                            divNewRequest.InnerText = Msgtext
                            RunScript("$('#divNewRequest').text('" & Msgtext & "');", False)
                            RunScript("ShowDialog();", False)
                            RunScript("$('#confirm_value').val('N');", False)
                            confirm_value.Value = "N"
                        End If
                        ' Only "Yes" lets the request go on, so "N" (asked just now) or any other
                        ' value stops here. On "Yes" the field is cleared, so the next new request
                        ' asks again.
                        If confirm_value.Value <> "Yes" Then
                            Exit Sub
                        Else
                            If confirm_value.Value <> "N" Then
                                RunScript("$('#confirm_value').val('');", False)
                                confirm_value.Value = ""
                            End If
                        End If
                    Else
                        ' A row that does not clash, or one not marked saved, goes through the
                        ' same two-postback confirmation with the plain prompt.
                        If confirm_value.Value = "" Then
                            Msgtext = "Do you want to add new Request ?"
                            divNewRequest.InnerText = Msgtext
                            RunScript("$('#divNewRequest').text('" & Msgtext & "');", False)
                            RunScript("ShowDialog();", False)
                            RunScript("$('#confirm_value').val('N');", False)
                            confirm_value.Value = "N"
                        End If
                        If confirm_value.Value <> "Yes" Then
                            Exit Sub
                        Else
                            If confirm_value.Value <> "N" Then
                                RunScript("$('#confirm_value').val('');", False)
                                confirm_value.Value = ""
                            End If
                        End If
                    End If

                Next itm
            Else
                ' With no schedule rows there is nothing to clash with, so the same confirmation
                ' runs with the plain prompt.
                If confirm_value.Value = "" Then
                    Msgtext = "Do you want to add new Request ?"
                    divNewRequest.InnerText = Msgtext
                    RunScript("$('#divNewRequest').text('" & Msgtext & "');", False)
                    RunScript("ShowDialog();", False)
                    RunScript("$('#confirm_value').val('N');", False)
                    confirm_value.Value = "N"
                End If
                If confirm_value.Value <> "Yes" Then
                    Exit Sub
                Else
                    If confirm_value.Value <> "N" Then
                        RunScript("$('#confirm_value').val('');", False)
                        confirm_value.Value = ""
                    End If
                End If
            End If
            ' Reached only after "Yes". The physiotherapy code and treatment text are cleared and
            ' rptr_load is bound to an empty table so the form starts blank. Loaddate then runs on
            ' that state.
            hidPhysioCode.Value = ""
            txtTreatments.Value = ""
            rptr_load.DataSource = New DataTable
            rptr_load.DataBind()
            Loaddate()


        Catch ex As Exception
            ' The method name, message and raw request URL are logged and the exception is not
            ' rethrown, so the page still renders.
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Binds the previous schedule dates for the patient in the Pt_No request value and the code in
    ''' hidphyDetCode. For each bound row it builds that row's procedure list and HTML. The function
    ''' returns True on every path that completes.
    ''' </summary>
    Public Function LoadPhyDetails() As Boolean
        Dim dtDates As New DataTable
        Dim gen As New GenFunction()
        Dim objPhysioScheduleBLL As New PhysiotherapyScheduleBLL()
        Dim dtpRowDate As Date
        Dim dtProcedures As New DataTable
        dtDates = objPhysioScheduleBLL.GetprevScheduledates(Request("Pt_No"), hidphyDetCode.Value)
        If dtDates.Rows.Count > 0 Then
            rptr_loadDet.DataSource = dtDates
            rptr_loadDet.DataBind()

            ' hdnPrevDetails is set to 1 and the preview button is shown only when earlier dates
            ' exist.
            hdnPrevDetails.Value = 1
            RunScript("$('#btnPreview').show();", True)
            Dim rpt As Repeater = rptr_loadDet
            Dim cnt As Integer
            Dim proclist As String
            Dim datastr As String
            For cnt = 0 To rpt.Items.Count - 1
                proclist = ""
                datastr = ""
                gen.ConvertToDate(CType(rpt.Items(cnt).FindControl("txtphydate"), HtmlInputText).Value, dtpRowDate, "dd/MM/yyyy")
                ' Procedures are fetched by hidphyDetCode, the row's parsed date and its session, so each bound
                ' row costs one more query.
                dtProcedures = objPhysioScheduleBLL.getprevprocedures(hidphyDetCode.Value, dtpRowDate, CType(rpt.Items(cnt).FindControl("hdnSessionCode"), HtmlInputHidden).Value)
                If dtProcedures.Rows.Count > 0 Then
                    For Each dr As DataRow In dtProcedures.Rows
                        ' Each code is followed by "~", and a further "~" separates entries. For
                        ' codes A then B, the first pass gives "A~" and the second gives "A~~" and
                        ' then "A~~B~".
                        If proclist <> "" Then
                            proclist = proclist & "~"
                        End If
                        proclist = proclist & dr.Item("pd_code") & "~" & ""
                        ' Each procedure gets its own one-row table: the encoded description with
                        ' hidden description and code inputs, the encoded remarks, and an empty
                        ' narrow cell. Every value is HTML-encoded before it is placed in the
                        ' markup.
                        datastr = datastr + "<table id='temptable' class='temp' cellspacing='0' cellpadding='0' border='0' style='width: 100%;'>"
                        datastr = datastr + "<tbody>"
                        datastr = datastr + "  <tr>"
                        datastr = datastr + "    <td style='width: 40%;'>" & HttpUtility.HtmlEncode(Convert.ToString(dr.Item("pdc_desc"))) & ""
                        datastr = datastr + "         <input type='hidden' id='hiddesc' value='" & HttpUtility.HtmlEncode(Convert.ToString(dr.Item("pdc_desc"))) & "'>"
                        datastr = datastr + "         <input type='hidden' id='hidcode' value='" & HttpUtility.HtmlEncode(Convert.ToString(dr.Item("pd_code"))) & "'>"
                        datastr = datastr + "     </td>"
                        datastr = datastr + "     <td style='width: 55%;'>"
                        datastr = datastr + "         " & HttpUtility.HtmlEncode(Convert.ToString(dr.Item("phy_remarks")))
                        datastr = datastr + "     </td>"
                        datastr = datastr + "     <td style='width: 5%;'>"
                        datastr = datastr + "     </td>"
                        datastr = datastr + " </tr>"
                        datastr = datastr + "</tbody>"
                        datastr = datastr + "</table>"
                    Next
                End If
                ' The same list goes into both hdnplist and hdnmix. A row with no procedures gets
                ' empty strings in both fields and an empty divprlist.
                CType(rpt.Items(cnt).FindControl("hdnplist"), HtmlInputHidden).Value = proclist
                CType(rpt.Items(cnt).FindControl("hdnmix"), HtmlInputHidden).Value = proclist
                CType(rpt.Items(cnt).FindControl("divprlist"), HtmlGenericControl).InnerHtml = datastr
            Next cnt
        Else
            ' Binding the empty result clears any rows left over from an earlier load.
            rptr_loadDet.DataSource = dtDates
            rptr_loadDet.DataBind()
        End If
        ' The client functions run whether or not earlier dates were found.
        RunScript("drawtable();hidecopyall();LoadPhyDetails();", True)
        Return True
    End Function

    ''' <summary>
    ''' Reloads the previous schedule details on request; the True result is ignored.
    ''' </summary>
    Protected Sub btnLoadDetails_ServerClick(sender As Object, e As EventArgs) Handles btnLoadDetails.ServerClick
        LoadPhyDetails()
    End Sub

End Class
