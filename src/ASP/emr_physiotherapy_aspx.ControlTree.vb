Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_physiotherapy_aspx
    Inherits Global.EMR_Physiotherapy

    ''' <summary>
    ''' Shared by all instances of this page type. SetStringResourcePointer hands it over at offset
    ''' 0, and every CreateResourceBasedLiteralControl and WriteUTF8ResourceString call in the class
    ''' reads its slices from it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Shared by all instances of this page type, and passed to AddWrappedFileDependencies on every
    ''' FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Fills the outer UpdatePanel's content template. Each AddParsedSubObject call appends one
    ''' child, so the call order here is the render order, with markup literals between the server
    ''' controls. The resource slices lie end to end: the slice at 24300 is 682 long, so the next
    ''' starts at 24300 + 682 = 24982, then 24982 + 270 = 25252. Resizing or moving one slice shifts
    ''' every later offset.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim ctlHidden2 As HtmlInputHidden
        Dim ctlChkWDay03, ctlChkWDay04, ctlChkWDay05, ctlChkWDay06, ctlChkWDay07 As HtmlInputCheckBox
        Dim ctlTxtSessionSelect As HtmlInputText
        Dim ctlHidSession As HtmlInputHidden
        Dim ctlTxtIntervalDays, ctlTxtNooftimes As HtmlInputText
        Dim ctlRptSession As Repeater
        Dim ctlHdndate1 As HtmlInputHidden
        Dim ctlRptProcSelection As Repeater
        Dim ctlBtnGenerate, ctlBtnClear, ctlBtnNewReq As HtmlInputButton
        Dim ctlUpdatePanel1 As UpdatePanel
        Dim ctlTxtDiagnosis As HtmlTextArea
        Dim ctlImgSelectAllIpLegend, ctlImgEntered, ctlImgStopped, ctlImgContinued As HtmlImage
        Dim ctlHdndate2 As HtmlInputHidden
        Dim ctlImgCancelled As HtmlImage
        Dim ctlBtSave, ctlBtnLoaddata As HtmlInputButton
        Dim ctlHdnApplyAll, ctlHidPhysioCode, ctlHidPhyDetCode As HtmlInputHidden
        Dim ctlUpperSlide As HtmlGenericControl
        Dim ctlTxtSDate, ctlTxtEDate As HtmlInputText
        Dim ctlCmbSchType As HtmlSelect
        Dim ctlChkWDay01, ctlChkWDay02 As HtmlInputCheckBox
        ' AddParsedSubObject lets the container decide how to take a parsed child; an ordinary
        ' control adds it to its Controls collection.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlHidden2 = __BuildControlHidden2()
        parser.AddParsedSubObject(ctlHidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlHdndate1 = __BuildControlhdndate1()
        parser.AddParsedSubObject(ctlHdndate1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlHdndate2 = __BuildControlhdndate2()
        parser.AddParsedSubObject(ctlHdndate2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div style=""width: 100%; background-color: rgb(255, 255, 255); margin-top: 2px; height: 400px;" & vbCrLf & "                        padding: 0px; padding-top: 0px;"">" & vbCrLf & "                        "))
        ctlUpperSlide = __BuildControlupperslide()
        parser.AddParsedSubObject(ctlUpperSlide)
        ' Offset and length pick a piece of the shared string resource instead of an inline markup
        ' string. The third argument marks the slice as ASCII-only.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24300, 682, True))
        ctlTxtSDate = __BuildControltxtSDate()
        parser.AddParsedSubObject(ctlTxtSDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"" nowrap=""nowrap"">" & vbCrLf & "                                        End Date" & vbCrLf & "                                        "))
        ctlTxtEDate = __BuildControltxtEDate()
        parser.AddParsedSubObject(ctlTxtEDate)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24982, 270, True))
        ctlCmbSchType = __BuildControlcmbSchType()
        parser.AddParsedSubObject(ctlCmbSchType)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25252, 608, True))
        ' The seven weekday check boxes alternate with 329-character slices. Each slice starts
        ' where the previous one ended: 25860 + 329 = 26189, 26189 + 329 = 26518, and so on up to
        ' 27834.
        ctlChkWDay01 = __BuildControlchkWDay01()
        parser.AddParsedSubObject(ctlChkWDay01)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25860, 329, True))
        ctlChkWDay02 = __BuildControlchkWDay02()
        parser.AddParsedSubObject(ctlChkWDay02)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26189, 329, True))
        ctlChkWDay03 = __BuildControlchkWDay03()
        parser.AddParsedSubObject(ctlChkWDay03)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26518, 329, True))
        ctlChkWDay04 = __BuildControlchkWDay04()
        parser.AddParsedSubObject(ctlChkWDay04)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26847, 329, True))
        ctlChkWDay05 = __BuildControlchkWDay05()
        parser.AddParsedSubObject(ctlChkWDay05)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27176, 329, True))
        ctlChkWDay06 = __BuildControlchkWDay06()
        parser.AddParsedSubObject(ctlChkWDay06)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27505, 329, True))
        ctlChkWDay07 = __BuildControlchkWDay07()
        parser.AddParsedSubObject(ctlChkWDay07)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27834, 515, True))
        ctlTxtSessionSelect = __BuildControltxtsessionSelect()
        parser.AddParsedSubObject(ctlTxtSessionSelect)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        ctlHidSession = __BuildControlhidSession()
        parser.AddParsedSubObject(ctlHidSession)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28349, 661, True))
        ctlTxtIntervalDays = __BuildControltxtIntervalDays()
        parser.AddParsedSubObject(ctlTxtIntervalDays)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29010, 657, True))
        ctlTxtNooftimes = __BuildControltxtNooftimes()
        parser.AddParsedSubObject(ctlTxtNooftimes)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29667, 1025, True))
        ctlRptSession = __BuildControlrptSession()
        parser.AddParsedSubObject(ctlRptSession)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30692, 850, True))
        ctlRptProcSelection = __BuildControlrptProcSelection()
        parser.AddParsedSubObject(ctlRptProcSelection)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31542, 415, True))
        ctlBtnGenerate = __BuildControlbtnGenerate()
        parser.AddParsedSubObject(ctlBtnGenerate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        ctlBtnClear = __BuildControlbtnClear()
        parser.AddParsedSubObject(ctlBtnClear)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
        ctlBtnNewReq = __BuildControlbtnNewReq()
        parser.AddParsedSubObject(ctlBtnNewReq)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        ' UpdatePanel1 lives inside the outer panel's template, so it only exists once that
        ' template has been instantiated.
        ctlUpdatePanel1 = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(ctlUpdatePanel1)
        ' 31542 + 415 = 31957. The literals around btnGenerate, btnClear and btnNewReq are inline
        ' strings and use no resource space, so the run continues unbroken.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31957, 633, True))
        ctlTxtDiagnosis = __BuildControltxtDiagnosis()
        parser.AddParsedSubObject(ctlTxtDiagnosis)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32590, 640, True))
        ctlImgSelectAllIpLegend = __BuildControlimgselectalliplegend()
        parser.AddParsedSubObject(ctlImgSelectAllIpLegend)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Copy All</div>" & vbCrLf & "                                    <div style=""position: absolute; margin-top: -13px; margin-left: 74px;"">" & vbCrLf & "                                        "))
        ctlImgEntered = __BuildControlimgentered()
        parser.AddParsedSubObject(ctlImgEntered)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Result Entered" & vbCrLf & "                                    </div>" & vbCrLf & "                                    <div style=""position: absolute; margin-top: -13px; margin-left: 180px;"">" & vbCrLf & "                                        "))
        ctlImgStopped = __BuildControlimgstopped()
        parser.AddParsedSubObject(ctlImgStopped)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Stopped Schedule" & vbCrLf & "                                    </div>" & vbCrLf & "                                    <div style=""position: absolute; margin-top: -13px; margin-left: 305px;"">" & vbCrLf & "                                        "))
        ctlImgContinued = __BuildControlimgContinued()
        parser.AddParsedSubObject(ctlImgContinued)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33230, 256, True))
        ctlImgCancelled = __BuildControlimgCancelled()
        parser.AddParsedSubObject(ctlImgCancelled)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33486, 1013, True))
        ctlBtSave = __BuildControlbtSave()
        parser.AddParsedSubObject(ctlBtSave)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34499, 327, True))
        ctlBtnLoaddata = __BuildControlbtnLoaddata()
        parser.AddParsedSubObject(ctlBtnLoaddata)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34826, 329, True))
        ctlHdnApplyAll = __BuildControlhdnapplyall()
        parser.AddParsedSubObject(ctlHdnApplyAll)
        ' The largest slice in this template. 35155 + 2346 = 37501, which is exactly where the
        ' form's next slice begins in __BuildControlform1, so the template and the form draw from
        ' one continuous stretch of the resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35155, 2346, True))
        ctlHidPhysioCode = __BuildControlhidPhysioCode()
        parser.AddParsedSubObject(ctlHidPhysioCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlHidPhyDetCode = __BuildControlhidphyDetCode()
        parser.AddParsedSubObject(ctlHidPhyDetCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Creates the outer UpdatePanel. Its content comes from __BuildControl__control3, wrapped in a
    ''' CompiledTemplateBuilder, so those controls are built when the panel instantiates its
    ''' template, not during this call.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlupdatepanel() As UpdatePanel
        Dim result As UpdatePanel
        Dim ctlUpdatepanel As UpdatePanel = New UpdatePanel()
        ' Stores the panel in the page field so that page code can reach it by name.
        updatepanel = ctlUpdatepanel
        ctlUpdatepanel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
        ctlUpdatepanel.ID = "updatepanel"
        result = ctlUpdatepanel
        Return result
    End Function

    ''' <summary>
    ''' Builds the form, appending its children in the order they render. The form field is set
    ''' before any child is built.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim result As HtmlForm
        Dim ctlForm1 As HtmlForm = New HtmlForm()
        form1 = ctlForm1
        ctlForm1.ID = "form1"
        Dim ctlScriptManager1 As ScriptManager
        Dim ctlHdnPrevVscSlno, ctlHdnMaxView, ctlHidDoctorCode, ctlConfirmValue As HtmlInputHidden
        Dim ctlUpdateProgress1 As UpdateProgress
        Dim ctlDivConfirmation, ctlDivNewRequest, ctlDivAllRequest As HtmlGenericControl
        Dim ctlUpdatepanel As UpdatePanel
        Dim ctlHdnDiagCodes, ctlHidDocCode, ctlHdnIpRowIndex, ctlHdnSelectedSession, ctlHdnSelectedSessionCode, ctlHdnChange, ctlHdnPrevDetails, ctlHdnHospHoliday As HtmlInputHidden
        Dim parser As IParserAccessor = ctlForm1
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' ScriptManager is added first because UpdatePanel and UpdateProgress need a ScriptManager
        ' earlier in the page's control tree.
        ctlScriptManager1 = __BuildControlScriptManager1()
        parser.AddParsedSubObject(ctlScriptManager1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' Each hidden input is followed by a whitespace literal, and the order of these calls is
        ' the order the inputs appear in the rendered form.
        ctlHdnDiagCodes = __BuildControlhdndiagcodes()
        parser.AddParsedSubObject(ctlHdnDiagCodes)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHidDocCode = __BuildControlhidDocCode()
        parser.AddParsedSubObject(ctlHidDocCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHdnIpRowIndex = __BuildControlhdniprowindex()
        parser.AddParsedSubObject(ctlHdnIpRowIndex)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHdnSelectedSession = __BuildControlhdnselectedsession()
        parser.AddParsedSubObject(ctlHdnSelectedSession)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHdnSelectedSessionCode = __BuildControlhdnselectedsessioncode()
        parser.AddParsedSubObject(ctlHdnSelectedSessionCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHdnChange = __BuildControlhdnchange()
        parser.AddParsedSubObject(ctlHdnChange)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHdnPrevDetails = __BuildControlhdnPrevDetails()
        parser.AddParsedSubObject(ctlHdnPrevDetails)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHdnHospHoliday = __BuildControlhdnHospHoliday()
        parser.AddParsedSubObject(ctlHdnHospHoliday)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHdnPrevVscSlno = __BuildControlhdnPrevVscSlno()
        parser.AddParsedSubObject(ctlHdnPrevVscSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHdnMaxView = __BuildControlhdnMaxView()
        parser.AddParsedSubObject(ctlHdnMaxView)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHidDoctorCode = __BuildControlhidDoctorCode()
        parser.AddParsedSubObject(ctlHidDoctorCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlConfirmValue = __BuildControlconfirm_value()
        parser.AddParsedSubObject(ctlConfirmValue)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlUpdateProgress1 = __BuildControlupdateProgress1()
        parser.AddParsedSubObject(ctlUpdateProgress1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlDivConfirmation = __BuildControldivconfirmation()
        parser.AddParsedSubObject(ctlDivConfirmation)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlDivNewRequest = __BuildControldivNewRequest()
        parser.AddParsedSubObject(ctlDivNewRequest)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37501, 1196, True))
        ctlDivAllRequest = __BuildControldivAllrequest()
        parser.AddParsedSubObject(ctlDivAllRequest)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ' The update panel is built after the dialogs and the request divs, so its markup follows
        ' them inside the form.
        ctlUpdatepanel = __BuildControlupdatepanel()
        parser.AddParsedSubObject(ctlUpdatepanel)
        ' 38697 + 530 = 39227, which is where the render method's first slice begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(38697, 530, True))
        result = ctlForm1
        Return result
    End Function

    ''' <summary>
    ''' Builds the form, makes it a child of the page, then replaces the page's own rendering with
    ''' __Render__control1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As emr_physiotherapy_aspx)
        ' Runs before any control is built, so the culture it sets applies to everything created
        ' afterwards.
        InitializeCulture()
        Dim ctlForm1 As HtmlForm = __BuildControlform1()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(ctlForm1)
        ' Once this delegate is set, the page no longer renders its children on its own.
        ' __Render__control1 decides where the form appears among the surrounding markup and
        ' script.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    ''' <summary>
    ''' Writes the outer markup and script around the form. Request values go inside single-quoted
    ''' JavaScript string literals, and each passes through JavaScriptStringEncode so that quotes,
    ''' backslashes or line breaks become escapes instead of ending the literal. Request(name)
    ''' searches the request's collections in turn, so the same key can come from the query string
    ''' or from posted form data.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 39227, 1408, True)
        ' The next write closes this value as '...'=="Y". When the value equals Y, the emitted
        ' script hides #divSchedule and sizes the two treatment elements to wHeight - 300 and
        ' wHeight - 350.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("RequestOnly")))
        __w.Write("'==""Y""){" & vbCrLf & "                $(""#divSchedule"").hide();" & vbCrLf & "                $(""#divTreatmentHead"").height(wHeight-300);" & vbCrLf & "                $(""#txtTreatments"").height(wHeight-350);" & vbCrLf & "             }" & vbCrLf & "            if('")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Callfrom")))
        Me.WriteUTF8ResourceString(__w, 40635, 3973, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Popup")))
        Me.WriteUTF8ResourceString(__w, 44608, 308, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Popup")))
        Me.WriteUTF8ResourceString(__w, 44916, 2752, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        Me.WriteUTF8ResourceString(__w, 47668, 3049, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        __w.Write("';" & vbCrLf & "            var ptno = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        Me.WriteUTF8ResourceString(__w, 50717, 257, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
        ' IpNo fills visitIPno in the else branch of the emitted script, so either VisitNo or IpNo
        ' supplies that variable depending on the branch condition.
        __w.Write("';" & vbCrLf & "                }" & vbCrLf & "            else" & vbCrLf & "                visitIPno = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("IpNo")))
        __w.Write("';" & vbCrLf & "            var docode = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("';" & vbCrLf & "            callfrom = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Callfrom")))
        Me.WriteUTF8ResourceString(__w, 50974, 1216, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Popup")))
        ' OPIP, Pt_No, DoCode, VisitNo and Popup are written several times each. Every occurrence
        ' sits in its own string literal and needs its own encoding call.
        Me.WriteUTF8ResourceString(__w, 52190, 7773, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
        __w.Write("';" & vbCrLf & "            paramData.ptno = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        __w.Write("';" & vbCrLf & "            paramData.docode = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("';" & vbCrLf & "            paramData.OPIP = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        Me.WriteUTF8ResourceString(__w, 59963, 17103, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        Me.WriteUTF8ResourceString(__w, 77066, 3672, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("'" & vbCrLf & "            paramData.visitslno = ''" & vbCrLf & "            paramData.ptno = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        __w.Write("'" & vbCrLf & "            paramData.OPIP = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        Me.WriteUTF8ResourceString(__w, 80738, 9152, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
        ' The emitted script joins string pieces such as "&Pt_No=", "&DoCode=" and "&OPIP=" with
        ' the encoded values to build one parameter string.
        __w.Write("' + ""&Pt_No="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        __w.Write("' + ""&DoCode="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("' + ""&OPIP="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        Me.WriteUTF8ResourceString(__w, 89890, 633, True)
        ' Uses the server's clock, formatted with InvariantCulture so the separators are always
        ' slashes and day and month are zero-padded to two digits whatever the request culture.
        ' The second write reads the clock again separately.
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        Me.WriteUTF8ResourceString(__w, 90523, 4197, True)
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        Me.WriteUTF8ResourceString(__w, 94720, 20865, True)
        ' Index 0 is the form that __BuildControlTree attaches as the page's only child. Adding a
        ' control to the page ahead of it would change what renders at this spot.
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Order matters here. The resource pointer must be set before the tree is built, because
    ''' building reads literal slices from it. ValidateInput comes last and turns on validation for
    ''' later reads of the request collections, including the Request(...) lookups in the render
    ''' method.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A constant, so every instance reports the same value.
        Return -1320883017
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Adds nothing beyond the base request pipeline.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace

Namespace __ASP
''' <summary>
''' Creates page instances with a direct constructor call. The private constructor means this class
''' is never instantiated itself and exists only for the shared method.
''' </summary>
Friend Class FastObjectFactory_app_web_physiotherapy_aspx_24f97c27

    Private Sub New()
    End Sub

    Public Shared Function Create_ASP_emr_physiotherapy_aspx() As Object
        ' Every call returns a new page object, so separate calls share no instance state, only
        ' the page's shared fields.
        Return New Global.ASP.emr_physiotherapy_aspx()
    End Function
End Class
End Namespace
