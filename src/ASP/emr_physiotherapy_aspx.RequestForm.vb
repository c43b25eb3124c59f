Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_physiotherapy_aspx
    Inherits Global.EMR_Physiotherapy

    ''' <summary>
    ''' Builds the start-date box and stores it in the txtStartDate field as soon as it is created,
    ''' so the field is set once the request panel builder reaches it. Because of the readonly
    ''' attribute the browser will not let the user type into it, so its value has to come from
    ''' script or from the server. It carries the Mandatory class like the page's other required
    ''' inputs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtStartDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtStartDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "DateCss Mandatory ")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Name = "txtStartDate"
        ctrl.ID = "txtStartDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 67%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
        Return ctrl
    End Function

    ''' <summary>
    ''' Despite its name this box holds a short number rather than a date. MaxLength 2 caps input at
    ''' two characters, so with digits the largest value is 99, and keypresses go through the client
    ''' function numericOnly. Code that reads txtEndDate.Value should expect an empty string or one
    ''' or two characters, and should still check the value on the server. MaxLength and keypress
    ''' filtering act only in the browser, and a pasted or otherwise posted value can differ.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtEndDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtEndDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory ")
        ctrl.MaxLength = 2
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numericOnly(event);")
        ctrl.Name = "txtEndDate"
        ctrl.ID = "txtEndDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%;")
        Return ctrl
    End Function

    ''' <summary>
    ''' When this checkbox is checked the browser posts the value ON with it. When it is unchecked
    ''' nothing is posted, and the server control reads that as Checked = False. Its Name differs
    ''' from its ID, and page code reaches it through the ID and the chkautogenerate field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlchkautogenerate() As HtmlInputCheckBox
        Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
        Me.chkautogenerate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.Name = "chkSendRequest1"
        ctrl.ID = "chkautogenerate"
        ctrl.Value = "ON"
        Return ctrl
    End Function

    ''' <summary>
    ''' The send-request checkbox is both disabled and hidden with display none. Browsers do not
    ''' submit disabled inputs, so unless script enables it, a postback always reports it as
    ''' unchecked whatever it shows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlchksendrequest() As HtmlInputCheckBox
        Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
        Me.chksendrequest = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.Name = "chkSendRequest"
        ctrl.ID = "chksendrequest"
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    ''' <summary>
    ''' ApplyStyleSheetSkin runs before any other property is set. That way a stylesheet-theme skin
    ''' for DropDownList supplies defaults, and the ID and attributes set afterwards can override
    ''' them. No items are added here, so the list renders empty unless items are added before
    ''' rendering.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldpPhysioTherapist() As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        Me.dpPhysioTherapist = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dpPhysioTherapist"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 95%")
        Return ctrl
    End Function

    ''' <summary>
    ''' Header template of the diagnosis repeater, which emits one static markup block from the
    ''' page's resource. The footer emits only a closing table tag and each item emits only a table
    ''' row. So the opening of that table has to come from this block, and editing one side without
    ''' the other leaves unbalanced HTML.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2703, 1498, True))
    End Sub

    ''' <summary>
    ''' Opens each diagnosis row. A DataBoundLiteralControl with two static strings and one bound
    ''' slot renders static 0, then the bound value, then static 1. The output is therefore the row
    ''' and first cell, then the row number, then the close of that cell and the opening of the 40%
    ''' description cell that the next controls fill.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                    <tr class=""TableData"">" & vbCrLf & "                                                        <td nowrap align=""center"" style=""width: 2%;"">" & vbCrLf & "                                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""overflow: hidden; text-overflow: ellipsis; width: 40%;"">" & vbCrLf & "                                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control13
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the row-number slot during item data binding. ItemIndex is zero-based, so adding 1
    ''' gives a one-based count: the third bound row has ItemIndex 2 and shows 3. The cast of
    ''' BindingContainer to RepeaterItem holds only while this literal sits directly in a Repeater
    ''' item.
    ''' </summary>
    Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden copy of the diagnosis description, so client script or a postback can read the text
    ''' that the neighbouring literal only displays. The Repeater is a naming container, so the
    ''' fixed ID hiddiagDesc becomes unique per row in the rendered client IDs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hiddiagDesc"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control14
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the DIAG_DESC column of the row being bound. DataItem is indexed late-bound by column
    ''' name, so the data source must expose that column or the lookup fails at bind time. A DBNull
    ''' value converts to an empty string.
    ''' </summary>
    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("DIAG_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Shows the same DIAG_DESC value that the hidden field carries, surrounded by two
    ''' whitespace-only static strings. The row thus displays the description and also posts it back
    ''' through the hidden field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control15
        Return ctrl
    End Function

    ''' <summary>
    ''' Uses the same column and the same DBNull-to-empty rule as the hidden description field, so
    ''' the displayed and posted descriptions match for each row.
    ''' </summary>
    Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("DIAG_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden field carrying the row's diagnosis code. The row renders no visible code text, so
    ''' this field is how DIAG_CODE reaches the page. Like the other item controls, its ID repeats
    ''' per row and is made unique by the Repeater item.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiddiagc"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control16
        Return ctrl
    End Function

    ''' <summary>
    ''' Reads DIAG_CODE, with DBNull becoming an empty string.
    ''' </summary>
    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("DIAG_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Per-row selection checkbox. The diagchk class gives client script one selector for every
    ''' row's checkbox, whatever their per-item IDs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As HtmlInputCheckBox
        Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "diagchk")
        ctrl.ID = "chkSelect"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
        Return ctrl
    End Function

    ''' <summary>
    ''' A row counts as selected when PDN_PHYSIOCODE holds a value. Only DBNull means not selected:
    ''' any other value, including an empty string or zero, checks the box. IIf evaluates both
    ''' branches, which does no harm here because both are constants.
    ''' </summary>
    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Checked = CBool(IIf(IsDBNull(container.DataItem("PDN_PHYSIOCODE")), False, True))
    End Sub

    ''' <summary>
    ''' Per-row remark box, limited in the browser to 1000 characters.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 1000
        ctrl.ID = "txtdiagremark"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return ctrl
    End Function

    ''' <summary>
    ''' Loads PDC_REMARKS and disables the box with the same DBNull test the checkbox uses. At bind
    ''' time the remark is therefore editable exactly on the rows that start checked. A disabled
    ''' input is not submitted, so remarks of unchecked rows are not posted back unless script
    ''' enables the box first.
    ''' </summary>
    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PDC_REMARKS"), System.Globalization.CultureInfo.CurrentCulture)
        target.Disabled = CBool(IIf(IsDBNull(container.DataItem("PDN_PHYSIOCODE")), True, False))
    End Sub

    ''' <summary>
    ''' Item template, run once per row, so every row gets a fresh set of controls. The order of
    ''' AddParsedSubObject calls is the render order, and the static strings between controls open
    ''' and close table cells. Moving a call moves markup across cells. The sequence is: row-number
    ''' cell, description cell with the two hidden fields, a static block, the checkbox, then the
    ''' remark cell and the close of the row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control13()
        Dim diagDescHidden As HtmlInputHidden
        Dim diagDescLiteral As DataBoundLiteralControl
        Dim diagCodeHidden As HtmlInputHidden
        Dim selectCheckBox As HtmlInputCheckBox
        Dim remarkText As HtmlInputText
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(rowStart)
        diagDescHidden = Me.__BuildControl__control14()
        parser.AddParsedSubObject(diagDescHidden)
        diagDescLiteral = Me.__BuildControl__control15()
        parser.AddParsedSubObject(diagDescLiteral)
        diagCodeHidden = Me.__BuildControl__control16()
        parser.AddParsedSubObject(diagCodeHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4201, 275, True))
        selectCheckBox = Me.__BuildControl__control17()
        parser.AddParsedSubObject(selectCheckBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td nowrap style=""width: 40%;"">" & vbCrLf & "                                                            "))
        remarkText = Me.__BuildControl__control18()
        parser.AddParsedSubObject(remarkText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                    </tr>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Footer template that closes the diagnosis table opened by the header block.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Wires the header, item and footer builders as templates. Each CompiledTemplateBuilder calls
    ''' its method whenever the Repeater instantiates that template, on data binding and when the
    ''' item controls are recreated on postback. The item template therefore runs once per row,
    ''' while the DataBinding handlers run only when the repeater is actually bound.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrptrdiagnosis() As Repeater
        Dim ctrl As Repeater = New Repeater()
        Me.rptrdiagnosis = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
        ctrl.ID = "rptrdiagnosis"
        Return ctrl
    End Function

    ''' <summary>
    ''' Scrolling container for the repeater. The 188px height with overflow-y auto keeps long
    ''' diagnosis lists inside the 206px outer panel, showing a vertical scrollbar instead of
    ''' growing the page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivtabdiag() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divtabdiag = ctrl
        ctrl.ID = "divtabdiag"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 188px; width: 100%; overflow-y: auto;" & vbCrLf & "                                            margin-top: 0px;")
        Dim diagnosisRepeater As Repeater
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        diagnosisRepeater = Me.__BuildControlrptrdiagnosis()
        parser.AddParsedSubObject(diagnosisRepeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Close button, hidden with display none, so it appears only if script shows it. Its 175px top
    ''' margin places it near the bottom of the 206px panel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtndiagclose() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btndiagclose = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 175px; margin-right: 14px; float: right;" & vbCrLf & "                                            display: none;")
        ctrl.ID = "btndiagclose"
        ctrl.Value = "Close"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Close")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    ''' <summary>
    ''' Frequency-change button with no Value, so it renders with no caption, and hidden with
    ''' display none.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnfreqchange() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnfreqchange = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnfreqchange"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Copy button built the same way as the frequency-change button: no caption and hidden.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtncopy() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btncopy = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btncopy"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden field with no initial value, assigned to the Hidden1 field for page code.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlHidden1() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.Hidden1 = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "Hidden1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Outer 206px diagnosis panel. It holds the scrolling repeater area first, then the close,
    ''' frequency-change and copy buttons and the hidden field, in that render order. Each builder
    ''' stores its control in a page field when called, so those fields are set only after this
    ''' method has run.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivdiagnosis() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divdiagnosis = ctrl
        ctrl.ID = "divdiagnosis"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 206px; width: 98%;" & vbCrLf & "                                        display: block;")
        Dim tabDiagDiv As HtmlGenericControl
        Dim closeButton, freqChangeButton, copyButton As HtmlInputButton
        Dim hiddenField As HtmlInputHidden
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        tabDiagDiv = Me.__BuildControldivtabdiag()
        parser.AddParsedSubObject(tabDiagDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        closeButton = Me.__BuildControlbtndiagclose()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4476, 300, True))
        freqChangeButton = Me.__BuildControlbtnfreqchange()
        parser.AddParsedSubObject(freqChangeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        copyButton = Me.__BuildControlbtncopy()
        parser.AddParsedSubObject(copyButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hiddenField = Me.__BuildControlHidden1()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the request panel, with classes upperslide and hide, by alternating static markup
    ''' blocks from the page's resource with the form controls. The resource blocks carry the
    ''' surrounding table and label markup, so each control's position depends on the order of calls
    ''' here. A new control has to be placed between the correct blocks. Fields such as txtStartDate
    ''' or dpPhysioTherapist are assigned only when their builder is reached in this sequence.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlupperslide() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.upperslide = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "upperslide"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "upperslide hide")
        Dim internalRadio As HtmlInputRadioButton
        Dim endDateText As HtmlInputText
        Dim autoGenerateCheck, sendRequestCheck As HtmlInputCheckBox
        Dim therapistList As DropDownList
        Dim diagnosisDiv As HtmlGenericControl
        Dim externalRadio, noneRadio As HtmlInputRadioButton
        Dim refDocText As HtmlInputText
        Dim refRemarkArea As HtmlTextArea
        Dim treatmentsViewControl, treatmentDiv As HtmlGenericControl
        Dim treatmentsArea As HtmlTextArea
        Dim startDateText As HtmlInputText
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4776, 843, True))
        internalRadio = Me.__BuildControlrbinternal()
        parser.AddParsedSubObject(internalRadio)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5619, 257, True))
        externalRadio = Me.__BuildControlrbexternal()
        parser.AddParsedSubObject(externalRadio)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5876, 257, True))
        noneRadio = Me.__BuildControlrbnone()
        parser.AddParsedSubObject(noneRadio)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6133, 511, True))
        refDocText = Me.__BuildControltxtrefdoc()
        parser.AddParsedSubObject(refDocText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6644, 606, True))
        refRemarkArea = Me.__BuildControltxtrefremark()
        parser.AddParsedSubObject(refRemarkArea)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7250, 426, True))
        treatmentsViewControl = Me.__BuildControlbtnTreatmentsView()
        parser.AddParsedSubObject(treatmentsViewControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        treatmentDiv = Me.__BuildControldivTreatment()
        parser.AddParsedSubObject(treatmentDiv)
        ' This literal closes the cell and row holding the treatments view controls and opens a
        ' new row and cell for the treatments text area.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
        treatmentsArea = Me.__BuildControltxtTreatments()
        parser.AddParsedSubObject(treatmentsArea)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7676, 976, True))
        startDateText = Me.__BuildControltxtStartDate()
        parser.AddParsedSubObject(startDateText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8652, 468, True))
        endDateText = Me.__BuildControltxtEndDate()
        parser.AddParsedSubObject(endDateText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9120, 300, True))
        autoGenerateCheck = Me.__BuildControlchkautogenerate()
        parser.AddParsedSubObject(autoGenerateCheck)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        sendRequestCheck = Me.__BuildControlchksendrequest()
        parser.AddParsedSubObject(sendRequestCheck)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9420, 851, True))
        therapistList = Me.__BuildControldpPhysioTherapist()
        parser.AddParsedSubObject(therapistList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10271, 518, True))
        diagnosisDiv = Me.__BuildControldivdiagnosis()
        parser.AddParsedSubObject(diagnosisDiv)
        ' Closes two div elements opened in earlier markup and ends the panel's content.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Schedule start date. Unlike txtStartDate, the readonly attribute is given an empty value,
    ''' but as a boolean HTML attribute its presence alone makes the field read-only.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtSDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 64px")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        Return ctrl
    End Function

    ''' <summary>
    ''' Schedule end date, built like txtSDate, with the same width, placeholder, Mandatory class
    ''' and read-only attribute.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtEDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtEDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtEDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 64px")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        Return ctrl
    End Function

    ''' <summary>
    ''' Schedule type options. The posted value is D, W or M, not the label, so code that compares
    ''' the selection must use these letters; M is the one labelled Periodically.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "D"
        item.Text = "Daily"
        Return item
    End Function

    ''' <summary>
    ''' Weekly is marked Selected, so the list starts on W until code or the user picks another
    ''' option.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "W"
        item.Selected = True
        item.Text = "Weekly"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "M"
        item.Text = "Periodically"
        Return item
    End Function

    ''' <summary>
    ''' HtmlSelect accepts ListItem children through AddParsedSubObject, and they become its Items
    ''' in this order: index 0 is D, 1 is W and 2 is M.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcmbSchType() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        Me.cmbSchType = ctrl
        ctrl.TemplateControl = Me
        ctrl.Name = "cmbSchType"
        ctrl.ID = "cmbSchType"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 72px; margin-left: 4px;")
        Dim dailyItem As ListItem = Me.__BuildControl__control20()
        Dim weeklyItem, periodicItem As ListItem
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(dailyItem)
        weeklyItem = Me.__BuildControl__control21()
        parser.AddParsedSubObject(weeklyItem)
        periodicItem = Me.__BuildControl__control22()
        parser.AddParsedSubObject(periodicItem)
        Return ctrl
    End Function

    ''' <summary>
    ''' First weekday checkbox. It starts unchecked, and when it is unchecked nothing is posted for
    ''' it, so the server reads Checked = False.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlchkWDay01() As HtmlInputCheckBox
        Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
        Me.chkWDay01 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.Name = "chkWDay01"
        ctrl.ID = "chkWDay01"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        Return ctrl
    End Function

End Class
End Namespace
