' Builds HTML fragments for physiotherapy procedure selection and scheduling and returns them to
' client script through shared page web methods. LoadProcedure renders a checkbox list of
' procedures, looked up by patient and visit for OP or by doctor code for IP, with hidden inputs
' carrying each code and description. CreateProcedureTable renders a scheduled-procedure table
' whose last cell shows an icon chosen by result status, and pairs it with a tilde-joined string
' of procedure values. Both methods pass database text through HtmlText before concatenating it
' into markup. Both log any exception and return an empty string instead of throwing.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Runtime.InteropServices
Imports System.Web.HttpContext
Imports System.Data
Imports Cylaza.Mediware.CAS.Domain
Imports System.Math
Imports System.IO
Imports System.Collections.Generic
Imports System.Linq

Partial Public Class EMR_Physiotherapy
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull.Value into an empty string, so null columns render
    ''' as blank text instead of failing. HtmlEncode then escapes HTML special characters before the
    ''' value is placed into element text or attribute values.
    ''' </summary>
    Private Shared Function HtmlText(ByVal value As Object) As String
        Return HttpUtility.HtmlEncode(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' The keys OPIP, visitslno, ptno and docode must all be present. Indexing a missing key throws
    ''' KeyNotFoundException, which the Catch logs before returning an empty string.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadProcedure(ByVal paramData As Dictionary(Of String, String)) As String


        Dim prop As New PhysiotherapyScheduleBLL
        Dim dstemp As DataTable
        Dim GF As New GenFunction
        Dim ptno, visitslno, docode As String
        Dim StrTable As String = ""
        Dim strResult As String
        visitslno = ""
        ptno = ""
        docode = ""
        dstemp = New DataTable
        Dim sln As Integer = 0
        Try
            ' The search box is emitted only for inpatient requests; outpatient output starts
            ' directly with the container div.
            If (paramData("OPIP") = "IP") Then
                StrTable = "<div id='DivSearch' runat='server' style='background-color:rgba(180, 180, 180,0.95);'>"
                StrTable &= "<input type='text' runat='server' id='txtSearchTab' style='width:50%;margin-top:1px;margin-bottom:2px;margin-left:47%;' placeholder='Search...'/>"
                StrTable &= "</div>"
            End If
            StrTable &= "<div id='DivContainer' runat='server' style='height:auto;'>"


            StrTable &= "<table id='tblprocedurelist' class='CommonTable dataTable' width='100%' border='0' cellspacing='0'  style='width: 100%; padding:0px;margin-top:1px;' >"

            StrTable = StrTable & "<tr><th style='width: 5%;'>Sl#</th><th style='width: 20%;'>Procedure</th><th style='width: 10%;'>Select</th>"


            StrTable &= "<th style='display:none;'>HiidenFields</th></tr>"

            ' Each id that is absent or empty stays as an empty string rather than Nothing, so the
            ' BLL calls below always receive strings.
            If paramData("visitslno") <> "" Then
                visitslno = paramData("visitslno").ToString().Trim()
            End If
            If paramData("ptno") <> "" Then
                ptno = paramData("ptno").ToString().Trim()
            End If
            If paramData("docode") <> "" Then
                docode = paramData("docode").ToString().Trim()
            End If


            ' When OPIP is neither OP nor IP, dstemp remains the empty table created above, and
            ' only the header and button rows are rendered.
            If paramData("OPIP").ToString().Trim = "OP" Then
                dstemp = prop.Loadprocedures(ptno, visitslno)
            ElseIf paramData("OPIP").ToString().Trim = "IP" Then
                dstemp = prop.Loadproceduresip(docode, "")
            End If

            If dstemp.Rows.Count > 0 Then

                ' sln numbers the visible rows from 1 in the order the rows come back from the
                ' BLL.
                For Each dr As Object In dstemp.Rows()
                    sln += 1
                    StrTable &= "<tr  class='RwData'><td id='thsl' class='tblRwIndx'>" & sln & "</td>"
                    StrTable &= "<td>" & HtmlText(dr("PDC_DESC")) & "</td>"
                    StrTable &= "<td><input type='checkbox'   runat='server' id='chkpSelect'  /></td>"
                    ' The hidden cell holds the code and description so the row's data can be read
                    ' back when its checkbox is selected.
                    StrTable &= "<td style='display:none;'><input type='hidden' id='hidprocode' runat='server' value='" & HtmlText(dr("pd_code")) & "'/><input type='hidden' id='hidproc' runat='server' value='" & HtmlText(dr("PDC_DESC")) & "'/></td>"
                    StrTable &= "</tr>"
                Next

            End If
            ' The Cancel and Ok row is appended whether or not any procedure rows were found.
            StrTable &= "   <tr><td colspan='4'><input type='button' style='float:right;width:50px;' id='btncancel' value='Cancel' title='Cancel' class='NewButton' runat='server'/>"
            StrTable &= "  <input type='button' style='float:right;margin-right:3px;width:50px;' id='btnaddprocedure' value='Ok' title='Add Procedure' class='NewButton proclist' /></td></tr>"
            StrTable = StrTable & "</table>"
            StrTable &= "</div>"
            strResult = StrTable
        Catch ex As Exception
            GF.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            strResult = ""
        End Try
        Return strResult
    End Function
    ''' <summary>
    ''' On success this returns an Object array whose slot 0 holds the HTML and slot 1 holds the
    ''' joined procedure values. If pdate does not parse, the array is returned with every slot
    ''' still Nothing. On an exception, the method returns an empty string instead, so callers
    ''' receive one of two different shapes.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function CreateProcedureTable(ByVal paramData As Dictionary(Of String, String)) As Object


        Dim BLL As New PhysiotherapyScheduleBLL
        Dim dstemp As DataTable
        Dim GF As New GenFunction
        Dim fdt As Date = Nothing
        Dim pcode, pdate As String
        Dim StrTable As String = ""
        Dim strResult As Object
        Dim ret() As Object
        pcode = ""
        pdate = ""
        dstemp = New DataTable
        Dim ds As DataRow
        Dim resultfilepath As String = ""
        Dim sln As Integer = 0
        ' ReDim ret(2) allocates indexes 0 through 2; only the first two slots are ever filled.
        ReDim ret(2)
        Try
            If Not paramData("pcode") = "" Then
                pcode = paramData("pcode").ToString().Trim()
            End If
            ' The date must match dd/MM/yyyy exactly. Otherwise the whole build is skipped.
            If GF.ConvertToDate(paramData("pdate"), fdt, "dd/MM/yyyy") = True Then
                ' The OP and IP branches make the identical call with the same arguments.
                If paramData("type") = "OP" Then
                    dstemp = BLL.getprevprocedures(pcode, fdt, "")
                ElseIf paramData("type") = "IP" Then

                    dstemp = BLL.getprevprocedures(pcode, fdt, "")
                Else
                    ' Any other type builds rows from the tilde-delimited mix string instead of
                    ' the database. The columns added here are the ones the rendering loop reads
                    ' for rows with status P.
                    dstemp.Columns.Add("physiotherapy_procedure")
                    dstemp.Columns.Add("pdc_desc")
                    dstemp.Columns.Add("pd_code")
                    dstemp.Columns.Add("phy_remarks")
                    dstemp.Columns.Add("PHY_RESULTSTATUS")
                    dstemp.Columns.Add("PHY_STOPDATE")
                    dstemp.Columns.Add("PHY_CONTINUEDATE")

                    Dim strArray() As String
                    Dim I As Integer
                    Dim str As String = paramData("mix")
                    str = str.TrimStart("~")
                    str = str.TrimEnd("~")
                    ' mix is read as code~remark~description triples. For example,
                    ' "~P1~daily~Knee~P2~~Hip~" trims to "P1~daily~Knee~P2~~Hip" and splits into
                    ' six items. The loop makes row (P1, daily, Knee) at I=0 and row (P2, "", Hip)
                    ' at I=3. If the item count is not a multiple of three, I+1 or I+2 goes out of
                    ' range, and the Catch returns an empty string.
                    strArray = str.Split("~")

                    For I = 0 To strArray.Length - 1
                        ds = dstemp.NewRow
                        ' Every row built here stores the whole mix string. For two rows,
                        ' resultfilepath ends up as mix~mix.
                        ds("physiotherapy_procedure") = paramData("mix")
                        ds("pd_code") = strArray(I)
                        ds("phy_remarks") = strArray(I + 1)
                        ds("pdc_desc") = strArray(I + 2)
                        ' Status P matches none of the Y, C or N branches below, so these rows
                        ' fall through to the final Else and get a delete icon. They therefore
                        ' never reach the Y branch, which reads the PRC_CANCEL and ResultEntered
                        ' columns that this table does not have.
                        ds("PHY_RESULTSTATUS") = "P"
                        ds("PHY_STOPDATE") = Nothing
                        ds("PHY_CONTINUEDATE") = Nothing
                        dstemp.Rows.Add(ds)
                        dstemp.AcceptChanges()
                        I = I + 2
                    Next
                End If
                ' When there are no rows, StrTable stays empty, and only the closing tag is
                ' appended after this block.
                If Not dstemp.Rows.Count = 0 Then
                    StrTable = "<table id='temptable' runat='server' cellspacing='0' cellpadding='0' class='temp' style='width:100%;'>"

                    For Each ds In dstemp.Rows
                        ' A code of "." acts as a sentinel. It blanks the HTML and jumps past the
                        ' closing tag to SetResult, so ret(0) becomes "" while resultfilepath
                        ' keeps any values gathered from earlier rows.
                        If ds("PD_CODE").ToString.Trim = "." Then
                            StrTable = ""
                            GoTo SetResult
                        End If
                        ' Completed-status rows choose their icon in order: cancelled, then result
                        ' entered, then continued, then none. Cancelled and result-entered rows
                        ' disable the remark box so it cannot be edited.
                        If ds("PHY_RESULTSTATUS") = "Y" Then
                            ' AndAlso ensures PRC_CANCEL is compared with "Y" only when it is not
                            ' DBNull.
                            If Not IsDBNull(ds("PRC_CANCEL")) AndAlso ds("PRC_CANCEL") = "Y" Then

                                ' Single quotes are removed from the remark before encoding, so
                                ' they never reach the value attribute.
                                StrTable = StrTable & "<tr><td style='width:40%;'>" & HtmlText(ds("PDC_DESC")) & "<input type='hidden' id='hiddesc' value='" & HtmlText(ds("PDC_DESC")) & "'/><input type='hidden' id='hidcode' runat='server' value='" & HtmlText(ds("PD_CODE")) & "'/></td><td style='width:50%;'><input type='text' runat='server' maxlength='250' disabled id='txtproremark' value='" & HtmlText(ds("phy_remarks").ToString.Replace("'", "")) & "'/></td>"
                                StrTable = StrTable & "<td><div id='deldiv'><img id='imgcancelled' src='../img/Rejected.png' alt='Result entered' title='Result Cancelled'></div></td>"
                            ElseIf Not IsDBNull(ds("ResultEntered")) Then
                                StrTable = StrTable & "<tr><td style='width:40%;'>" & HtmlText(ds("PDC_DESC")) & "<input type='hidden' id='hiddesc' value='" & HtmlText(ds("PDC_DESC")) & "'/><input type='hidden' id='hidcode' runat='server' value='" & HtmlText(ds("PD_CODE")) & "'/></td><td style='width:50%;'><input type='text' runat='server' maxlength='250' disabled id='txtproremark' value='" & HtmlText(ds("phy_remarks").ToString.Replace("'", "")) & "'/></td>"
                                StrTable = StrTable & "<td><div id='deldiv'><img id='imgcompleted' src='../img/ConfirmGreen.png' alt='Result entered' title='Result entered'></div></td>"


                            ElseIf IsDBNull(ds("ResultEntered")) And Not IsDBNull(ds("PHY_CONTINUEDATE")) Then

                                StrTable = StrTable & "<tr><td style='width:40%;'>" & HtmlText(ds("PDC_DESC")) & "<input type='hidden' id='hiddesc' value='" & HtmlText(ds("PDC_DESC")) & "'/><input type='hidden' id='hidcode' runat='server' value='" & HtmlText(ds("PD_CODE")) & "'/></td><td style='width:50%;'><input type='text' runat='server' maxlength='250' id='txtproremark' value='" & HtmlText(ds("phy_remarks").ToString.Replace("'", "")) & "'/></td>"
                                StrTable = StrTable & "<td><div id='deldiv'><img id='imgcontinued' src='../img/continue.png' alt='Continued schedule' title='Continued schedule' runat='server' style='height:15px;width:15px;'></div></td>"

                            Else
                                StrTable = StrTable & "<tr><td style='width:40%;'>" & HtmlText(ds("PDC_DESC")) & "<input type='hidden' id='hiddesc' value='" & HtmlText(ds("PDC_DESC")) & "'/><input type='hidden' id='hidcode' runat='server' value='" & HtmlText(ds("PD_CODE")) & "'/></td><td style='width:50%;'><input type='text' runat='server' maxlength='250' id='txtproremark' value='" & HtmlText(ds("phy_remarks").ToString.Replace("'", "")) & "'/></td>"
                                StrTable = StrTable & "<td style='width:10%;'></td>"

                            End If
                        ElseIf Not IsDBNull(ds("PHY_STOPDATE")) And ds("PHY_RESULTSTATUS") = "C" Then
                            ' A C-status row with a stop date gets the stopped icon and keeps its
                            ' remark editable.
                            StrTable = StrTable & "<tr><td style='width:40%;'>" & HtmlText(ds("PDC_DESC")) & "<input type='hidden' id='hiddesc' value='" & HtmlText(ds("PDC_DESC")) & "'/><input type='hidden' id='hidcode' runat='server' value='" & HtmlText(ds("PD_CODE")) & "'/></td>"
                            StrTable = StrTable & "<td style='width:50%;'><input type='text' runat='server' maxlength='250' id='txtproremark' value='" & HtmlText(ds("phy_remarks").ToString.Replace("'", "")) & "'/></td>"
                            StrTable = StrTable & "<td  style='width:10%;'><div id='deldiv'><img id='imgstopped' src='../img/stopprocess.png' alt='Stopped schedule' title='Stopped schedule' runat='server'></div></td>"
                        ElseIf Not IsDBNull(ds("PHY_CONTINUEDATE")) And ds("PHY_RESULTSTATUS") = "N" Then
                            ' An N-status row with a continue date shows the continued icon
                            ' instead of the delete icon.
                            StrTable = StrTable & "<tr><td style='width:40%;'>" & HtmlText(ds("PDC_DESC")) & "<input type='hidden' id='hiddesc' value='" & HtmlText(ds("PDC_DESC")) & "'/><input type='hidden' id='hidcode' runat='server' value='" & HtmlText(ds("PD_CODE")) & "'/></td>"
                            StrTable = StrTable & "<td style='width:50%;'><input type='text' runat='server' maxlength='250' id='txtproremark' value='" & HtmlText(ds("phy_remarks").ToString.Replace("'", "")) & "'/></td>"
                            StrTable = StrTable & "<td  style='width:10%;'><div id='deldiv'><img id='imgcontinued' src='../img/continue.png' alt='Continued schedule' title='Continued schedule' runat='server' style='height:15px;width:15px;'></div></td>"

                        ElseIf ds("PHY_RESULTSTATUS") = "N" Then
                            StrTable = StrTable & "<tr><td style='width:40%;'>" & HtmlText(ds("PDC_DESC")) & "<input type='hidden' id='hiddesc' value='" & HtmlText(ds("PDC_DESC")) & "'/><input type='hidden' id='hidcode' runat='server' value='" & HtmlText(ds("PD_CODE")) & "'/></td>"
                            StrTable = StrTable & "<td style='width:50%;'><input type='text' runat='server' maxlength='250' id='txtproremark' value='" & HtmlText(ds("phy_remarks").ToString.Replace("'", "")) & "'/></td>"
                            ' This branch emits an extra empty fourth cell, so these rows are one
                            ' cell wider than the others.
                            StrTable = StrTable & "<td  style='width:10%;'><div id='deldiv' style=''><img id='imgdel' src='../Img/Clear.png' alt='Delete' title='Delete' ></div></td><td style='width:10%;'></td>"
                        Else
                            ' Every status not matched above, including P from mix, gets an
                            ' editable remark and a delete icon.
                            StrTable = StrTable & "<tr><td style='width:40%;'>" & HtmlText(ds("PDC_DESC")) & "<input type='hidden' id='hiddesc' value='" & HtmlText(ds("PDC_DESC")) & "'/><input type='hidden' id='hidcode' runat='server' value='" & HtmlText(ds("PD_CODE")) & "'/></td>"
                            StrTable = StrTable & "<td style='width:50%;'><input type='text' runat='server' maxlength='250' id='txtproremark' value='" & HtmlText(ds("phy_remarks").ToString.Replace("'", "")) & "'/></td>"
                            StrTable = StrTable & "<td  style='width:10%;'><div id='deldiv'><img id='imgdel' src='../Img/Clear.png' alt='Delete' title='Delete'></div></td>"

                        End If
                        StrTable = StrTable & "</tr>"
                        ' Values are appended with a trailing separator that is removed at
                        ' SetResult.
                        resultfilepath = resultfilepath & ds("PHYSIOTHERAPY_PROCEDURE") & "~"
                    Next
                End If
                StrTable = StrTable & "</table>"
' Both the normal path and the "." sentinel reach this point. TrimEnd removes only trailing
' tildes, so for example "a~b~" becomes "a~b".
SetResult:      resultfilepath = resultfilepath.TrimEnd("~")
                ret(0) = StrTable
                ret(1) = resultfilepath
            End If
            ' strResult takes the array even when the date check failed, leaving both slots
            ' Nothing.
            strResult = ret

        Catch ex As Exception
            ' The failure result is an empty string rather than an array.
            GF.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            strResult = ""
        End Try
        Return strResult
    End Function

End Class
