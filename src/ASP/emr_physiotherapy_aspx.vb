' Builds the control tree for the physiotherapy EMR page. Each builder method creates one server
' control, stores it in the page field of the same name, sets its ID and attributes, and returns
' it so a parent builder can attach it with AddParsedSubObject, in render order. The constructor
' does one-time shared setup: it reads the page's string resource and records its file
' dependencies, guarded by a shared flag. The treatment picker is nested: divTreatment holds
' divtreat, which holds the rptTreatment repeater, whose header, item and footer templates are
' built through delegates and bound per row from the TRC_DESC and TR_CODE columns. The hidden
' fields, radio group and text areas carry values to the server on postback.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls


Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope>
Partial Public Class emr_physiotherapy_aspx
    Inherits Global.EMR_Physiotherapy
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance of this page in the application domain, so the resource read and
    ''' dependency list in the constructor run only for the first instance created; later instances
    ''' reuse the shared values.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Sets the app-relative path on every instance, then runs the shared setup only while the flag
    ''' is still False.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/EMR/Physiotherapy.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' New String(1) gives an upper bound of 1, so the array holds exactly two entries: the
            ' markup file and its code-behind file.
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/EMR/Physiotherapy.aspx"
            dependencies(1) = "~/EMR/Physiotherapy.aspx.vb"
            ' The wrapped list is what the runtime checks to decide when this page must be
            ' rebuilt, so an edit to either listed file counts as a change to the page.
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            ' Set last, after both shared values are assigned, so the skip on later instances only
            ' happens once both are in place.
            __initialized = True
        End If
        ' ScriptTimeout is in seconds and is reset on every request, since each request builds a
        ' new page instance. ASP.NET applies it only when debug compilation is off.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off wiring of handlers by method name, such as Page_Load, so any page
    ''' event handler has to be attached explicitly to run.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The UpdateProgress control built below needs a ScriptManager on the page to work with
    ''' partial-page postbacks, so this control must stay in the tree.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        Me.ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Each hidden-field builder follows the same steps: create the control, store it in the page
    ''' field so code-behind can read the posted value, set the type and ID, and return it to the
    ''' caller that places it. A field with no initial Value posts an empty string.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdndiagcodes() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdndiagcodes = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdndiagcodes"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhidDocCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidDocCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDocCode"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdniprowindex() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdniprowindex = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdniprowindex"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdnselectedsession() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdnselectedsession = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnselectedsession"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdnselectedsessioncode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdnselectedsessioncode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnselectedsessioncode"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdnchange() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdnchange = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnchange"
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts at "0" rather than empty, so code that reads it on postback gets "0" unless the
    ''' posted value has been changed in the browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdnPrevDetails() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdnPrevDetails = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPrevDetails"
        ctrl.Value = "0"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdnHospHoliday() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdnHospHoliday = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnHospHoliday"
        ctrl.Value = "0"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdnPrevVscSlno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdnPrevVscSlno = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPrevVscSlno"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdnMaxView() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdnMaxView = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnMaxView"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhidDoctorCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidDoctorCode = ctrl
        ' The ID is set here before the type attribute; the order does not matter, because both
        ' only set properties before the control is added to any parent.
        ctrl.ID = "hidDoctorCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlconfirm_value() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.confirm_value = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "confirm_value"
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills a progress-template container with a fixed status block. It runs each time the
    ''' template is instantiated into a container, not once per page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait...</div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlupdateProgress1() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        Me.updateProgress1 = ctrl
        ' The template wraps a delegate, so the status markup is built into a fresh container
        ' whenever UpdateProgress instantiates its template.
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        ctrl.ID = "updateProgress1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts hidden through the inline display: none, so the delete prompt becomes visible only if
    ''' script on the page changes its style; the title attribute carries its heading text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControldivconfirmation() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divconfirmation = ctrl
        ctrl.ID = "divconfirmation"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Confirmation")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 20%;" & vbCrLf & "        text-align: left; padding-top: 3%; padding-bottom: 2%; font-size: 12px; font-weight: bold;" & vbCrLf & "        display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Do you want to delete the schedule ?" & vbCrLf & "    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Shares divconfirmation's hidden styling and title, but its only child is whitespace, so any
    ''' text it shows has to be put in after rendering.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControldivNewRequest() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divNewRequest = ctrl
        ctrl.ID = "divNewRequest"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Confirmation")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 300px;" & vbCrLf & "        text-align: left; padding-top: 3%; padding-bottom: 2%; font-size: 12px; font-weight: bold;" & vbCrLf & "        display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControldivAllrequest() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divAllrequest = ctrl
        ctrl.ID = "divAllrequest"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlHidden2() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.Hidden2 = ctrl
        ' Unlike the earlier hidden fields, this field and the two date fields below set
        ' TemplateControl to the page explicitly.
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "Hidden2"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdndate1() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdndate1 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdndate1"
        ' This fixed date string is what gets posted until the value is changed. It is not parsed
        ' here, so its format only matters to the code that reads it.
        ctrl.Value = "10/10/1900"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdndate2() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdndate2 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdndate2"
        Return ctrl
    End Function

    ''' <summary>
    ''' The three radio buttons share the Name "reftype", so the browser posts only the Value of the
    ''' checked one: 1, 2 or 3.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlrbinternal() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        Me.rbinternal = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "rbinternal"
        ctrl.Name = "reftype"
        ctrl.Value = "1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlrbexternal() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        Me.rbexternal = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "rbexternal"
        ctrl.Name = "reftype"
        ctrl.Value = "2"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlrbnone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        Me.rbnone = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "rbnone"
        ctrl.Name = "reftype"
        ' rbnone starts checked, so a form submitted without touching the group posts reftype=3.
        ctrl.Checked = True
        ctrl.Value = "3"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControltxtrefdoc() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtrefdoc = ctrl
        ctrl.ID = "txtrefdoc"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Choose Doctor")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' Turning autocomplete off keeps the browser's saved-entry list from appearing over the
        ' doctor field.
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControltxtrefremark() As HtmlTextArea
        Dim ctrl As New HtmlTextArea()
        Me.txtrefremark = ctrl
        ctrl.ID = "txtrefremark"
        ' Browsers do not post disabled form fields, so a remark reaches the server only if the
        ' field is enabled before the form is submitted.
        ctrl.Disabled = True
        ctrl.Cols = 5
        ' Uses the same 2900-character maxlength as txtTreatments.
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "2900")
        ctrl.Name = "txtrefremark"
        ctrl.Rows = 5
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; max-width: 100%; max-height: 64px; margin-left: 2%;" & vbCrLf & "                                        background-color: white;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlbtnTreatmentsView() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.btnTreatmentsView = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "TemplateView")
        ctrl.ID = "btnTreatmentsView"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;" & vbCrLf & "                                                    margin-top: 0px; margin-left: 1%;")
        Dim parser As IParserAccessor = ctrl
        ' Inserts static markup taken from the page's string resource by offset and length. The
        ' slices used in this class run back to back: 0+384=384, 384+1451=1835, 1835+265=2100,
        ' 2100+282=2382, and 2382+321 ends at 2703. Changing one length therefore shifts every
        ' offset after it.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 384, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Header template of rptTreatment; it adds only the resource slice that starts where the
    ''' btnTreatmentsView slice ends.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control4(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(384, 1451, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control6() As DataBoundLiteralControl
        ' Four static strings and three bound strings render interleaved: static 0, bound 0,
        ' static 1, bound 1, static 2, bound 2, static 3. The bound row number lands in the first
        ' cell, the description in the second cell, and the description again inside the hidDesc
        ' value attribute.
        Dim ctrl As New DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                <tr>" & vbCrLf & "                                                                    <td align=""center"" style=""width: 10%; white-space: initial;"">" & vbCrLf & "                                                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                    <td style=""white-space: nowrap; width: 60%; white-space: initial;"">" & vbCrLf & "                                                                        <input id=""hidDesc"" value='")
        ctrl.SetStaticString(2, "' type=""hidden"" />" & vbCrLf & "                                                                        ")
        ctrl.SetStaticString(3, vbCrLf & "                                                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control6
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs on each row's DataBinding, after the RepeaterItem has its DataItem, so the values come
    ''' from the row being bound.
    ''' </summary>
    Public Sub __DataBind__control6(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        ' DataItem is typed Object, so the ("TRC_DESC") lookup is late-bound. The data source rows
        ' need a string-keyed default member, for example DataRowView.
        Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        ' ItemIndex is zero-based, so adding 1 numbers the rows from 1. For example, the first row
        ' has ItemIndex 0 and renders "1".
        target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        ' The same column feeds both the display text and the hidden value, so both always match.
        ' A Nothing or DBNull value renders as an empty string; the text is HTML-encoded for markup
        ' and the single-quoted attribute.
        target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("TRC_DESC"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("TRC_DESC"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Not stored in a page field, because every repeater row gets its own copy; code-behind has to
    ''' reach it through the row that holds it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control7() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Each row uses the same server ID, and RepeaterItem is a naming container, so the
        ' rendered client IDs still differ from row to row.
        ctrl.ID = "hidphyslno"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control7
        Return ctrl
    End Function

    Public Sub __DataBinding__control7(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        ' Set from TR_CODE; hdntcode below binds the same column, so both hidden fields in a row
        ' hold the same code.
        target.Value = Convert.ToString(container.DataItem("TR_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control8() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdntcode"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control8
        Return ctrl
    End Function

    Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("TR_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Has no binding, so every row's checkbox starts unchecked, and its checked state is read back
    ''' per row on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control9() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkSelect"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsTreat")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds one row for each data item. The order of AddParsedSubObject calls is the render
    ''' order: the numbered literal with the description, then hidphyslno, whitespace, hdntcode, a
    ''' resource slice, the checkbox, and a closing resource slice.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control5(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control6()
        Dim physSlno As HtmlInputHidden
        Dim treatmentCode As HtmlInputHidden
        Dim selectBox As HtmlInputCheckBox
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
        physSlno = __BuildControl__control7()
        parser.AddParsedSubObject(physSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
        treatmentCode = __BuildControl__control8()
        parser.AddParsedSubObject(treatmentCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1835, 265, True))
        selectBox = __BuildControl__control9()
        parser.AddParsedSubObject(selectBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2100, 282, True))
    End Sub

    ''' <summary>
    ''' The footer emits the closing tbody and table tags, so the header and item markup must stay
    ''' balanced with them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </tbody> </table>" & vbCrLf & "                                                            "))
    End Sub

    ''' <summary>
    ''' The templates are applied only when the repeater is data-bound; with an empty source, only
    ''' the header and footer render.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlrptTreatment() As Repeater
        Dim ctrl As New Repeater()
        Me.rptTreatment = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control5))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
        ctrl.ID = "rptTreatment"
        Return ctrl
    End Function

    ''' <summary>
    ''' Positioned absolutely at 170px high inside divTreatment, which is 184px high, so the list
    ''' scrolls or clips within the outer box rather than pushing the close button down.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControldivtreat() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divtreat = ctrl
        ctrl.ID = "divtreat"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; height: 170px; width: 100%;" & vbCrLf & "                                                        margin-top: 0px;")
        Dim repeater As Repeater
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        repeater = __BuildControlrptTreatment()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlbtnClose() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        Me.btnClose = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ' The 154px top margin puts the button near the bottom of the 184px divTreatment box,
        ' below the 170px list area, and it floats right.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 154px; margin-right: 14px; float: right;")
        ctrl.ID = "btnClose"
        ctrl.Value = "Close"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Close")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlhdntreatmentcodes() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hdntreatmentcodes = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdntreatmentcodes"
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts hidden with display: none. It is absolutely positioned with z-index 10, so when shown
    ''' it overlays the surrounding form instead of reflowing it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControldivTreatment() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divTreatment = ctrl
        ctrl.ID = "divTreatment"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute;" & vbCrLf & "                                                    height: 184px; width: 34%; display: none; margin-top: 17px; z-index: 10;")
        Dim treatDiv As HtmlGenericControl
        Dim closeButton As HtmlInputButton
        Dim treatmentCodes As HtmlInputHidden
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        treatDiv = __BuildControldivtreat()
        parser.AddParsedSubObject(treatDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        closeButton = __BuildControlbtnClose()
        parser.AddParsedSubObject(closeButton)
        ' Resource slice from offset 2382, placed between the close button and hdntreatmentcodes,
        ' and the last slice in the back-to-back sequence.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2382, 321, True))
        treatmentCodes = __BuildControlhdntreatmentcodes()
        parser.AddParsedSubObject(treatmentCodes)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Its class list and data-templtype attribute are plain HTML attributes that page script can
    ''' select on. Its maxlength of 2900 matches txtrefremark.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControltxtTreatments() As HtmlTextArea
        Dim ctrl As New HtmlTextArea()
        Me.txtTreatments = ctrl
        ctrl.Name = "txtTreatments"
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "2900")
        ctrl.ID = "txtTreatments"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary EnableTemplate EMRTemplate")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-templtype", "PHYTREATMENT")
        ctrl.Rows = 5
        ctrl.Cols = 5
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 92%; max-width: 100%;min-height: 67px;  margin-left: 5%;")
        Return ctrl
    End Function

End Class
End Namespace
