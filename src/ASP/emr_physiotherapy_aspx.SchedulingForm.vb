Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_physiotherapy_aspx
    Inherits Global.EMR_Physiotherapy

    ''' <summary>
    ''' Builds the checkbox and stores it in the page field chkWDay02 before setting anything else,
    ''' so page code reads the same object that is placed in the control tree. The five builders
    ''' that follow repeat this pattern for chkWDay03 through chkWDay07.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkWDay02() As HtmlInputCheckBox
        Dim result As HtmlInputCheckBox
        Dim control As HtmlInputCheckBox = New HtmlInputCheckBox()
        chkWDay02 = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "checkbox")
        ' Name and ID hold the same text. The ID lets page code and FindControl locate the box,
        ' and the rendered name is the key under which the browser posts its checked state.
        control.Name = "chkWDay02"
        control.ID = "chkWDay02"
        CType(control, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Matches the builder above apart from the field, name and ID. A change to the style or type
    ''' has to be made in all six checkbox builders to keep them rendering alike.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkWDay03() As HtmlInputCheckBox
        Dim result As HtmlInputCheckBox
        Dim control As HtmlInputCheckBox = New HtmlInputCheckBox()
        chkWDay03 = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "checkbox")
        control.Name = "chkWDay03"
        control.ID = "chkWDay03"
        CType(control, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        result = control
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkWDay04() As HtmlInputCheckBox
        Dim result As HtmlInputCheckBox
        Dim control As HtmlInputCheckBox = New HtmlInputCheckBox()
        chkWDay04 = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "checkbox")
        control.Name = "chkWDay04"
        control.ID = "chkWDay04"
        CType(control, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Same shape as the other weekday checkboxes. It only renders and posts a checked or unchecked
    ''' state; no data binding or server event is attached to it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkWDay05() As HtmlInputCheckBox
        Dim result As HtmlInputCheckBox
        Dim control As HtmlInputCheckBox = New HtmlInputCheckBox()
        chkWDay05 = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "checkbox")
        control.Name = "chkWDay05"
        control.ID = "chkWDay05"
        CType(control, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        result = control
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkWDay06() As HtmlInputCheckBox
        Dim result As HtmlInputCheckBox
        Dim control As HtmlInputCheckBox = New HtmlInputCheckBox()
        chkWDay06 = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "checkbox")
        control.Name = "chkWDay06"
        control.ID = "chkWDay06"
        CType(control, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        result = control
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkWDay07() As HtmlInputCheckBox
        Dim result As HtmlInputCheckBox
        Dim control As HtmlInputCheckBox = New HtmlInputCheckBox()
        chkWDay07 = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "checkbox")
        control.Name = "chkWDay07"
        control.ID = "chkWDay07"
        CType(control, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Unlike the checkboxes and the two count boxes, this builder sets no Name, only an ID. Both
    ''' classes in the space-separated class attribute are plain markup that nothing in this class
    ''' reads.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtsessionSelect() As HtmlInputText
        Dim result As HtmlInputText
        Dim control As HtmlInputText = New HtmlInputText()
        txtsessionSelect = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "text")
        control.ID = "txtsessionSelect"
        CType(control, IAttributeAccessor).SetAttribute("class", "Mandatory session")
        CType(control, IAttributeAccessor).SetAttribute("style", "width: 83%;")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' The field starts as an empty string, so the first postback sends "" unless page code or the
    ''' browser fills it first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSession() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim control As HtmlInputHidden = New HtmlInputHidden()
        hidSession = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "hidden")
        control.Value = ""
        control.ID = "hidSession"
        result = control
        Return result
    End Function

    ''' <summary>
    ''' This count box and txtNooftimes below are built the same way. Their limits are enforced only
    ''' in the browser, so page code reading Value must still handle empty, non-numeric or longer
    ''' posted text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtIntervalDays() As HtmlInputText
        Dim result As HtmlInputText
        Dim control As HtmlInputText = New HtmlInputText()
        txtIntervalDays = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "text")
        CType(control, IAttributeAccessor).SetAttribute("class", "Mandatory")
        control.Name = "txtIntervalDays"
        control.ID = "txtIntervalDays"
        ' MaxLength 2 stops the browser at two characters, so the largest value that can be typed
        ' is "99".
        control.MaxLength = 2
        CType(control, IAttributeAccessor).SetAttribute("style", "width: 30px")
        ' The handler returns whatever numDotOnly returns. When that is false, the browser
        ' discards the keystroke. The function is called by name from markup and is not defined in
        ' this class.
        CType(control, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Same settings as txtIntervalDays: two characters at most, the same keypress filter and the
    ''' same class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtNooftimes() As HtmlInputText
        Dim result As HtmlInputText
        Dim control As HtmlInputText = New HtmlInputText()
        txtNooftimes = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "text")
        CType(control, IAttributeAccessor).SetAttribute("class", "Mandatory")
        control.Name = "txtNooftimes"
        control.ID = "txtNooftimes"
        control.MaxLength = 2
        CType(control, IAttributeAccessor).SetAttribute("style", "width: 30px")
        CType(control, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Header for rptSession, taken as a slice of the page's string resource at offset 10789 with
    ''' length 284. It ends at 10789+284=11073, where the rptProcSelection header slice begins, so
    ''' changing one length shifts the later offsets.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10789, 284, True))
    End Sub

    ''' <summary>
    ''' The 3 static and 2 bound strings render interleaved: static 0, bound 0, static 1, bound 1,
    ''' static 2. Bound 0 therefore fills the first cell and bound 1 the second. Static 2 opens a
    ''' third cell that the checkbox and hidden fields added after this literal go into.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim control As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        control.TemplateControl = Me
        control.SetStaticString(0, vbCrLf & "                                                    <tr class=""TableData"">" & vbCrLf & "                                                        <td align=""left"">" & vbCrLf & "                                                            ")
        control.SetStaticString(1, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""word-break: break-word;"">" & vbCrLf & "                                                            ")
        control.SetStaticString(2, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            ")
        ' The handler runs only when the Repeater is data-bound. On a postback that does not
        ' rebind, the strings come from view state.
        AddHandler control.DataBinding, AddressOf __DataBind__control25
        result = control
        Return result
    End Function

    ''' <summary>
    ''' ItemIndex is zero-based, so the first row shows "1" and the fifth shows "5". DataItem is
    ''' indexed by column name late-bound, so a misspelled or missing column fails only while
    ''' binding. A DBNull description becomes "" through Convert.ToString.
    ''' </summary>
    Public Sub __DataBind__control25(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(container.DataItem("PSC_DESC"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' The checkbox has no data binding, so its state comes only from the browser and postbacks.
    ''' The ID ChkSelect repeats in every row, but each RepeaterItem is a naming container, so every
    ''' row gets its own client ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As HtmlInputCheckBox
        Dim result As HtmlInputCheckBox
        Dim control As HtmlInputCheckBox = New HtmlInputCheckBox()
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "checkbox")
        control.ID = "ChkSelect"
        result = control
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim control As HtmlInputHidden = New HtmlInputHidden()
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "hidden")
        control.ID = "hdnSessionCode"
        ' The value is set in a DataBinding handler, not at build time, so the field stays empty
        ' until the Repeater is bound.
        AddHandler control.DataBinding, AddressOf __DataBinding__control27
        result = control
        Return result
    End Function

    ''' <summary>
    ''' hdnSessionCode carries PSN_SLNO, while the visible text and hdnSessionDesc carry PSC_DESC.
    ''' One row thus posts its code together with the description it showed.
    ''' </summary>
    Public Sub __DataBinding__control27(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PSN_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim control As HtmlInputHidden = New HtmlInputHidden()
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "hidden")
        control.ID = "hdnSessionDesc"
        AddHandler control.DataBinding, AddressOf __DataBinding__control28
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Repeats the PSC_DESC column already shown in the second cell, so the description can be read
    ''' back from a posted field without rebinding.
    ''' </summary>
    Public Sub __DataBinding__control28(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PSC_DESC"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Add order is render order: bound literal, checkbox, code field, description field and
    ''' closing markup. The checkbox and hidden fields must follow the literal because its last
    ''' static string opens the third cell they sit in.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control25()
        Dim checkBox As HtmlInputCheckBox
        Dim codeField, descField As HtmlInputHidden
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
        checkBox = __BuildControl__control26()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        codeField = __BuildControl__control27()
        parser.AddParsedSubObject(codeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        descField = __BuildControl__control28()
        parser.AddParsedSubObject(descField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Footer for rptSession. It only closes the table, so the header slice must open it or the
    ''' markup will not balance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Stores the Repeater in rptSession so page code can set its data source and call DataBind.
    ''' Each CompiledTemplateBuilder calls its build method once per header, item or footer instance
    ''' it creates.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptSession() As Repeater
        Dim result As Repeater
        Dim control As Repeater = New Repeater()
        rptSession = control
        control.TemplateControl = Me
        control.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control23))
        control.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24))
        control.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control29))
        control.ID = "rptSession"
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Header for rptProcSelection: offset 11073, the end of the rptSession header slice. Its 284
    ''' characters end at 11073+284=11357, where the rptPhysioData header slice starts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11073, 284, True))
    End Sub

    ''' <summary>
    ''' Same static layout as the rptSession row literal. Only the bound column in its DataBinding
    ''' handler differs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim control As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        control.TemplateControl = Me
        control.SetStaticString(0, vbCrLf & "                                                    <tr class=""TableData"">" & vbCrLf & "                                                        <td align=""left"">" & vbCrLf & "                                                            ")
        control.SetStaticString(1, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""word-break: break-word;"">" & vbCrLf & "                                                            ")
        control.SetStaticString(2, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            ")
        AddHandler control.DataBinding, AddressOf __DataBind__control32
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Numbers the row from ItemIndex + 1 and shows PDC_DESC. DBNull gives an empty cell, and a
    ''' missing column fails at bind time.
    ''' </summary>
    Public Sub __DataBind__control32(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(container.DataItem("PDC_DESC"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' A per-row checkbox with the same ID as in rptSession. The two live in different Repeaters
    ''' and rows, so their client IDs differ.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As HtmlInputCheckBox
        Dim result As HtmlInputCheckBox
        Dim control As HtmlInputCheckBox = New HtmlInputCheckBox()
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "checkbox")
        control.ID = "ChkSelect"
        result = control
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim control As HtmlInputHidden = New HtmlInputHidden()
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "hidden")
        control.ID = "hdnPdcode"
        AddHandler control.DataBinding, AddressOf __DataBinding__control34
        result = control
        Return result
    End Function

    ''' <summary>
    ''' hdnPdcode carries the pd_code column, which is spelled in lower case unlike the other
    ''' columns read here. The row's description goes into hdnPdcDesc below.
    ''' </summary>
    Public Sub __DataBinding__control34(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("pd_code"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim control As HtmlInputHidden = New HtmlInputHidden()
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "hidden")
        control.ID = "hdnPdcDesc"
        AddHandler control.DataBinding, AddressOf __DataBinding__control35
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Copies PDC_DESC, the same column as the visible second cell, so the posted description
    ''' always matches what the row showed.
    ''' </summary>
    Public Sub __DataBinding__control35(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("PDC_DESC"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template for rptProcSelection, in the same order as the rptSession item: bound literal,
    ''' checkbox, code field, description field, closing markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control32()
        Dim checkBox As HtmlInputCheckBox
        Dim codeField, descField As HtmlInputHidden
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
        checkBox = __BuildControl__control33()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        codeField = __BuildControl__control34()
        parser.AddParsedSubObject(codeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        descField = __BuildControl__control35()
        parser.AddParsedSubObject(descField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Footer for rptProcSelection. It closes the table that the header slice opens.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Stored in rptProcSelection for page code to bind. The header, item and footer builders are
    ''' wired here and called only when the Repeater instantiates its templates.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptProcSelection() As Repeater
        Dim result As Repeater
        Dim control As Repeater = New Repeater()
        rptProcSelection = control
        control.TemplateControl = Me
        control.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control30))
        control.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control31))
        control.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control36))
        control.ID = "rptProcSelection"
        result = control
        Return result
    End Function

    ''' <summary>
    ''' type "button" does not submit the form by itself, and no click handler is attached here. Any
    ''' action on click has to come from code elsewhere.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnGenerate() As HtmlInputButton
        Dim result As HtmlInputButton
        Dim control As HtmlInputButton = New HtmlInputButton()
        btnGenerate = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "button")
        control.ID = "btnGenerate"
        control.Value = "Generate"
        CType(control, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(control, IAttributeAccessor).SetAttribute("style", "width: 80px;")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Same class and width as btnGenerate, so the two render side by side at 80px each.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnClear() As HtmlInputButton
        Dim result As HtmlInputButton
        Dim control As HtmlInputButton = New HtmlInputButton()
        btnClear = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "button")
        control.ID = "btnClear"
        control.Value = "Clear"
        CType(control, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(control, IAttributeAccessor).SetAttribute("style", "width: 80px;")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' This button floats right with a 5px margin instead of a fixed width, so its width follows
    ''' the "New Request" caption.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnNewReq() As HtmlInputButton
        Dim result As HtmlInputButton
        Dim control As HtmlInputButton = New HtmlInputButton()
        btnNewReq = control
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "button")
        control.ID = "btnNewReq"
        control.Value = "New Request"
        CType(control, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(control, IAttributeAccessor).SetAttribute("style", "float: right; margin-right: 5px;")
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Header for rptPhysioData: offset 11357 (11073+284) with length 1891, so it ends at 13248. It
    ''' is the longest slice in this file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11357, 1891, True))
    End Sub

    ''' <summary>
    ''' The 4 static and 3 bound strings interleave as static 0, bound 0, static 1, bound 1, static
    ''' 2, bound 2, static 3. Bound 0 lands inside the single-quoted data-phycode attribute of the
    ''' row, bound 1 in the first cell and bound 2 in the second cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim control As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
        control.TemplateControl = Me
        control.SetStaticString(0, vbCrLf & "                                            <tr data-phycode='")
        control.SetStaticString(1, "'>" & vbCrLf & "                                                <td class=""PhysioView"">" & vbCrLf & "                                                    ")
        control.SetStaticString(2, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=""PhysioView"">" & vbCrLf & "                                                    ")
        control.SetStaticString(3, vbCrLf & "                                                    ")
        AddHandler control.DataBinding, AddressOf __DataBind__control40
        result = control
        Return result
    End Function

    ''' <summary>
    ''' PHYSIOCODE is converted with ToString() before Convert.ToString, so DBNull gives "" but a
    ''' Nothing item throws. The same code is written again into the delete icon's data-physiocode,
    ''' tying each icon to its row.
    ''' </summary>
    Public Sub __DataBind__control40(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("PHYSIOCODE").ToString(), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        ' CDate throws on DBNull or text it cannot parse. The invariant-culture "dd/MM/yyyy"
        ' pattern always puts the day first with two digits, so day 5 of month 3 renders as 05/03
        ' followed by the four-digit year, whatever the server culture.
        target.SetDataBoundString(2, Convert.ToString(CDate(container.DataItem("PHY_REQDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' hdnReqDate is added right after the visible request date and before the next literal closes
    ''' the cell, so it renders inside the date cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim control As HtmlInputHidden = New HtmlInputHidden()
        control.TemplateControl = Me
        CType(control, IAttributeAccessor).SetAttribute("type", "hidden")
        control.ID = "hdnReqDate"
        AddHandler control.DataBinding, AddressOf __DataBinding__control41
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Uses the same expression as the visible date, so the hidden value and the cell text are
    ''' always the same string.
    ''' </summary>
    Public Sub __DataBinding__control41(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(CDate(container.DataItem("PHY_REQDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
    End Sub
    ''' <summary>
    ''' The 8 static and 7 bound strings interleave: bound 0 start date, bound 1 end date, bound 2
    ''' DOC_NAME, bound 3 TREATMENT inside spnPatientName, bound 4 data-physiocode of the delete
    ''' icon, bound 5 extra attributes of the delete icon and bound 6 extra attributes of the
    ''' entered icon. Each static string closes or opens the markup around the next bound value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim control As DataBoundLiteralControl = New DataBoundLiteralControl(8, 7)
        control.TemplateControl = Me
        control.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=""PhysioView"">" & vbCrLf & "                                                    ")
        control.SetStaticString(1, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=""PhysioView"">" & vbCrLf & "                                                    ")
        control.SetStaticString(2, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=""PhysioView"">" & vbCrLf & "                                                    ")
        control.SetStaticString(3, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=""PhysioView"">" & vbCrLf & "                                                    <span class=""spnPatientName"">")
        control.SetStaticString(4, "</span>" & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    <img class=""PhysioDelete"" data-physiocode='")
        ' Bound 5 is inserted after these attributes and before the ">" that starts static 6, so
        ' it can add a style attribute to the delete icon's tag.
        control.SetStaticString(5, "' id='imgDelete' src='../Img/Clear.png' alt='Delete' title='Delete' ")
        control.SetStaticString(6, ">" & vbCrLf & "                                                    <img class=""PhysioView"" id='ImgEntered' src='../img/ConfirmGreen.png' alt='Entered' title='Result Entered' ")
        control.SetStaticString(7, ">" & vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                ")
        AddHandler control.DataBinding, AddressOf __DataBind__control42
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Both icons depend on RESULTENTERED through Val of its text. Val reads the leading number and
    ''' gives 0 for empty or non-numeric text, and DBNull.ToString() is "".
    ''' </summary>
    Public Sub __DataBind__control42(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(CDate(container.DataItem("PHY_STARTDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(CDate(container.DataItem("PHY_ENDDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(container.DataItem("DOC_NAME").ToString(), CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, Convert.ToString(container.DataItem("TREATMENT").ToString(), CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, Convert.ToString(container.DataItem("PHYSIOCODE").ToString(), CultureInfo.CurrentCulture))
        ' Worked cases: "0" or "" gives Val 0, so the delete icon shows and the entered tick is
        ' hidden; "2" hides the delete icon and shows the tick. A negative value hides both, since
        ' it is neither 0 nor greater than 0.
        target.SetDataBoundString(5, Convert.ToString(IIf(Val(container.DataItem("RESULTENTERED").ToString()) = 0, "", "style='display:none;'"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(6, Convert.ToString(IIf(Val(container.DataItem("RESULTENTERED").ToString()) > 0, "", "style='display:none;'"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Render order is the leading row literal, then hdnReqDate inside the date cell, then the
    ''' literal that renders the rest of the row and closes it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control40()
        Dim reqDateField As HtmlInputHidden
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
        reqDateField = __BuildControl__control41()
        parser.AddParsedSubObject(reqDateField)
        parser.AddParsedSubObject(__BuildControl__control42())
    End Sub

    ''' <summary>
    ''' Closes tbody and table. The header slice must open both for the markup to balance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> </table>" & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Stored in rptPhysioData for page code to bind. The item template reads PHYSIOCODE,
    ''' PHY_REQDATE, PHY_STARTDATE, PHY_ENDDATE, DOC_NAME, TREATMENT and RESULTENTERED, so its data
    ''' source must supply all of those columns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptPhysioData() As Repeater
        Dim result As Repeater
        Dim control As Repeater = New Repeater()
        rptPhysioData = control
        control.TemplateControl = Me
        control.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control38))
        control.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control39))
        control.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control50))
        control.ID = "rptPhysioData"
        result = control
        Return result
    End Function
End Class
End Namespace
