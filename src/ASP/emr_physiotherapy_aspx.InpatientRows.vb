Option Explicit On


Namespace ASP
Partial Public Class emr_physiotherapy_aspx
    Inherits Global.EMR_Physiotherapy

    ''' <summary>
    ''' Runs when the outer repeater item data binds. The table cell and row above this control are
    ''' not naming containers, so BindingContainer resolves to the enclosing outer RepeaterItem, and
    ''' DataItem is that item's row, read through late binding by column name.
    ''' </summary>
    Public Sub __DataBinding__control91(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CDate converts PDATE, and the value is then formatted with InvariantCulture. Day and
        ' month are therefore always two zero-padded digits separated by slashes, whatever the
        ' server culture. The outer Convert.ToString passes that string through unchanged. A PDATE
        ' value that CDate cannot convert raises an exception during DataBind.
        target.Value = System.Convert.ToString(CDate(container.DataItem("PDATE")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the second cell of the outer row: the text input from __BuildControl__control90, then
    ''' the hidden date field. Children are added through IParserAccessor in render order. The
    ''' LiteralControl instances only reproduce the whitespace of the markup layout.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim cell As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim inputText As System.Web.UI.HtmlControls.HtmlInputText
        Dim hidden As System.Web.UI.HtmlControls.HtmlInputHidden
        ' The cell is used through IParserAccessor so that each child is added the same way page
        ' parsing would add it. The order of the AddParsedSubObject calls is the order the
        ' children render in.
        Dim parser As System.Web.UI.IParserAccessor = cell
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                                    "))
        inputText = __BuildControl__control90()
        parser.AddParsedSubObject(inputText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        ' The hidden date field is added after the text input, so both sit inside the same td. Its
        ' Value stays empty until the outer item is data bound.
        hidden = __BuildControl__control91()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Creates the frequency dropdown with its class attribute only. No items and no binding
    ''' handler are attached here. The row's PHY_TIMES value is carried separately in hdnfrslno,
    ''' right after it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As System.Web.UI.HtmlControls.HtmlSelect
        Dim result As System.Web.UI.HtmlControls.HtmlSelect
        Dim ctrl As System.Web.UI.HtmlControls.HtmlSelect = New System.Web.UI.HtmlControls.HtmlSelect()
        ctrl.ID = "selfrequency"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "frequency")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden field hdnfrslno, filled from PHY_TIMES for each outer row by
    ''' __DataBinding__control94. HtmlInputHidden already renders type hidden, so the SetAttribute
    ''' call repeats that value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnfrslno"
        ' The handler only fires when DataBind reaches this control through its repeater item.
        ' Before that, Value is empty.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control94
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control94(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString with CurrentCulture formats a numeric PHY_TIMES using the server
        ' culture. A DBNull value becomes an empty string.
        target.Value = System.Convert.ToString(container.DataItem("PHY_TIMES"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hdnindex holds the outer item's zero-based ItemIndex, so the first outer row carries 0 and
    ''' the third carries 2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnindex"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control95
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control95(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex counts from zero within the outer repeater. This differs from the visible
        ' numbering in __DataBind__control100, which adds 1.
        target.Value = System.Convert.ToString(container.ItemIndex, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the third outer cell. It renders the frequency dropdown, then hdnfrslno, then
    ''' hdnindex, in that order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim cell As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim frequencySelect As System.Web.UI.HtmlControls.HtmlSelect
        Dim frequencyHidden, indexHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As System.Web.UI.IParserAccessor = cell
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        frequencySelect = __BuildControl__control93()
        parser.AddParsedSubObject(frequencySelect)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        frequencyHidden = __BuildControl__control94()
        parser.AddParsedSubObject(frequencyHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        indexHidden = __BuildControl__control95()
        parser.AddParsedSubObject(indexHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Header template of the inner repeater. It is one static block of markup that
    ''' CreateResourceBasedLiteralControl reads from the page's resources instead of an inline
    ''' string. It renders once, before the first schedule row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control98(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18224, 619, True))
    End Sub

    ''' <summary>
    ''' Literal that opens each inner schedule row. Built with two static strings and one bound
    ''' slot, it renders static string 0, then the bound string, then static string 1. The output is
    ''' the opening tr, a 5% cell with the row number in parentheses, and the start of an 18% cell
    ''' that the session controls fill.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As System.Web.UI.DataBoundLiteralControl
        Dim result As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ' TemplateControl is set to the page, so the page is treated as the template that owns
        ' this control.
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                            <tr style='cursor: auto;'>" & vbCrLf & "                                                                <td style=""width: 5%;"">" & vbCrLf & "                                                                    (" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                    )" & vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td style=""width: 18%"">" & vbCrLf & "                                                                    ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control100
        result = ctrl
        Return result
    End Function

    Public Sub __DataBind__control100(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Inner ItemIndex is zero-based, so the first schedule row shows (1) and the fourth shows
        ' (4). Each outer item holds its own inner repeater, so this numbering starts again at (1)
        ' for every outer row.
        target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Session text box with class session, filled with PSC_DESC from the current inner schedule
    ''' row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As System.Web.UI.HtmlControls.HtmlInputText
        Dim result As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "session")
        ctrl.ID = "txtsession"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control101
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control101(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' BindingContainer here is the inner RepeaterItem, because this control lives in the inner
        ' repeater's item template. DataItem is therefore a schedule row, not the outer row.
        target.Value = System.Convert.ToString(container.DataItem("PSC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hdnsessioncode keeps PSN_SLNO beside the visible PSC_DESC text. Both are bound from the same
    ''' inner row, so the shown description and this value always come from one record.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnsessioncode"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control102
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control102(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PSN_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Label with class procedurename, hidden by display: none. It has no binding handler, so it
    ''' renders with only whitespace inside.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim result As System.Web.UI.HtmlControls.HtmlGenericControl
        ' The string passed to HtmlGenericControl is the tag name, so this renders a label
        ' element. The ID is set separately.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        ctrl.TemplateControl = Me
        ctrl.ID = "lblprocedure"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "procedurename")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' hdnprocedurecodes has no DataBinding handler, so the server renders it with an empty value.
    ''' The same holds for hdnmix, hdnplist and hdncodedescremark below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnprocedurecodes"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' hdnresultstatus copies PHY_RESULTSTATUS. __DataBind__control111 tests the same column to
    ''' decide whether the add image appears.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control105() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnresultstatus"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control105
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control105(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PHY_RESULTSTATUS"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hdnstopdate copies PHY_STOPDATE using CurrentCulture and no explicit format. If the column
    ''' holds a date, it follows the server culture's default pattern, unlike the fixed pattern used
    ''' for PDATE.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnstopdate"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control106
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control106(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PHY_STOPDATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control107() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnmix"
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control108() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnplist"
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdncodedescremark"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Server div divprlist with class loadtab, containing only whitespace when rendered.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control110() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim result As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ctrl.TemplateControl = Me
        ctrl.ID = "divprlist"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "loadtab")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Literal that closes each inner row. Its bound slot sits between two whitespace strings.
    ''' Static string 1 closes the cell and the tr, then writes a second, hidden tr with class
    ''' MarkingRow whose single cell spans 12 columns around divMarkingTableip. That markup is plain
    ''' text, so the ids tdSub and divMarkingTableip are written unchanged in every item, without
    ''' the per-item prefix that server controls receive.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As System.Web.UI.DataBoundLiteralControl
        Dim result As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                    " & vbCrLf & "                                                                </td>" & vbCrLf & "                                                            </tr>" & vbCrLf & "                                                            <tr class='MarkingRow' style=""display: none"" id=""tdSub"">" & vbCrLf & "                                                                <td colspan=""12"">" & vbCrLf & "                                                                    <div id=""divMarkingTableip"" class=""ClassDivMarkingTable LGBorder"">" & vbCrLf & "                                                                    </div>" & vbCrLf & "                                                                </td>" & vbCrLf & "                                                            </tr>" & vbCrLf & "                                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control111
        result = ctrl
        Return result
    End Function

    Public Sub __DataBind__control111(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The add image is emitted only when PHY_RESULTSTATUS is not exactly "Y" and
        ' PHY_STOPDATE's text is empty. Status "N" with no stop date shows it; status "Y", or any
        ' non-empty stop date, yields an empty string. Or does not short-circuit, so both columns
        ' are read every time. DBNull turns into an empty string, so a null stop date counts as
        ' none. The comparison is case-sensitive, and the image markup is inserted without HTML
        ' encoding.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(container.DataItem("PHY_RESULTSTATUS").ToString() = "Y" Or Not (container.DataItem("PHY_STOPDATE").ToString() = ""), "", "<img src='../Img/Tool-Add.png' alt='' id='btnviewprocip' title='PROCEDURE SELECT' class='' style='padding: 0px;cursor: pointer;'>"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Item template of the inner repeater, run once for each schedule row when that repeater
    ''' binds. It creates every child and adds it in render order. The session input and its hidden
    ''' key come first, then a resource-based static block, then the procedure label, the hidden
    ''' fields and the div, and finally the row-end literal. RepeaterItem is a naming container, so
    ''' fixed IDs such as txtsession become unique per item in the rendered HTML.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control99(ByVal __ctrl As System.Web.UI.Control)
        Dim rowStart As System.Web.UI.DataBoundLiteralControl = __BuildControl__control100()
        Dim codeDescRemarkHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim procedureListDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim rowEnd As System.Web.UI.DataBoundLiteralControl
        Dim sessionText As System.Web.UI.HtmlControls.HtmlInputText
        Dim sessionCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim procedureLabel As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim procedureCodesHidden, resultStatusHidden, stopDateHidden, mixHidden, procedureListHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' The row-start literal must be added first. It writes the opening tr and td tags that the
        ' following children render inside.
        parser.AddParsedSubObject(rowStart)
        sessionText = __BuildControl__control101()
        parser.AddParsedSubObject(sessionText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        sessionCodeHidden = __BuildControl__control102()
        parser.AddParsedSubObject(sessionCodeHidden)
        ' This static block between the session controls and the procedure controls comes from the
        ' page's resources rather than an inline string.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18843, 265, True))
        procedureLabel = __BuildControl__control103()
        parser.AddParsedSubObject(procedureLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        procedureCodesHidden = __BuildControl__control104()
        parser.AddParsedSubObject(procedureCodesHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        resultStatusHidden = __BuildControl__control105()
        parser.AddParsedSubObject(resultStatusHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        stopDateHidden = __BuildControl__control106()
        parser.AddParsedSubObject(stopDateHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        mixHidden = __BuildControl__control107()
        parser.AddParsedSubObject(mixHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        procedureListHidden = __BuildControl__control108()
        parser.AddParsedSubObject(procedureListHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        codeDescRemarkHidden = __BuildControl__control109()
        parser.AddParsedSubObject(codeDescRemarkHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        procedureListDiv = __BuildControl__control110()
        parser.AddParsedSubObject(procedureListDiv)
        ' The row-end literal is added last because its text closes the cell and the tr. Anything
        ' added after it would render outside the schedule row.
        rowEnd = __BuildControl__control111()
        parser.AddParsedSubObject(rowEnd)
    End Sub

    ''' <summary>
    ''' Footer of the inner repeater, which writes the closing &lt;/table&gt;. The item rows are
    ''' therefore expected to sit inside a table opened before them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control112(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            </table>" & vbCrLf & "                                                        "))
    End Sub

    ''' <summary>
    ''' Builds the inner repeater rptr_ipschedule. Its header, item and footer builders are wrapped
    ''' in CompiledTemplateBuilder delegates. Those methods run each time the repeater instantiates
    ''' a template, not when this method runs. No data source is assigned in this method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As System.Web.UI.WebControls.Repeater
        Dim result As System.Web.UI.WebControls.Repeater
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control98))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control99))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control112))
        ctrl.ID = "rptr_ipschedule"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' hdnphycode sits in the outer row next to the inner repeater. It therefore binds to the outer
    ''' item's data, not to a schedule row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnphycode"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control113
        result = ctrl
        Return result
    End Function

    Public Sub __DataBinding__control113(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' IIf evaluates both branches before choosing. When physiocode's text is empty the result
        ' is "", otherwise it is the raw value, which Convert.ToString turns into that same text.
        ' A DBNull physiocode ends up as an empty string.
        target.Value = System.Convert.ToString(IIf(container.DataItem("physiocode").ToString() = "", "", container.DataItem("physiocode")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the fourth outer cell, which holds the nested schedule repeater followed by
    ''' hdnphycode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim cell As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ' ColSpan renders as colspan="3", so this cell occupies three columns of the outer row.
        cell.ColSpan = 3
        Dim scheduleRepeater As System.Web.UI.WebControls.Repeater
        Dim physioCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As System.Web.UI.IParserAccessor = cell
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        scheduleRepeater = __BuildControl__control97()
        parser.AddParsedSubObject(scheduleRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        physioCodeHidden = __BuildControl__control113()
        parser.AddParsedSubObject(physioCodeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' The fifth and sixth cells contain only whitespace. They keep the outer row's column count
    ''' and positions.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim cell As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim parser As System.Web.UI.IParserAccessor = cell
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim cell As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim parser As System.Web.UI.IParserAccessor = cell
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Fills the outer row's cell collection. The order of the Add calls fixes the column order:
    ''' the cell from __BuildControl__control87, the date cell, the frequency cell, the three-column
    ''' schedule cell, then the two empty cells.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control86(ByVal __ctrl As System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim cell1 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control87()
        __ctrl.Add(cell1)
        Dim cell2 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control89()
        __ctrl.Add(cell2)
        Dim cell3 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control92()
        __ctrl.Add(cell3)
        Dim cell4 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control96()
        __ctrl.Add(cell4)
        Dim cell5 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control114()
        __ctrl.Add(cell5)
        Dim cell6 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control115()
        __ctrl.Add(cell6)
    End Sub

    ''' <summary>
    ''' Builds the outer row with class MedRow and ID tdRow. Its cells go straight into row.Cells
    ''' rather than through IParserAccessor, because an HtmlTableRow holds its children in that
    ''' collection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlTableRow
        Dim result As System.Web.UI.HtmlControls.HtmlTableRow
        Dim row As System.Web.UI.HtmlControls.HtmlTableRow = New System.Web.UI.HtmlControls.HtmlTableRow()
        row.TemplateControl = Me
        CType(row, System.Web.UI.IAttributeAccessor).SetAttribute("class", "MedRow")
        row.ID = "tdRow"
        __BuildControl__control86(row.Cells)
        result = row
        Return result
    End Function

    ''' <summary>
    ''' Item template of the outer repeater. Each bound item gets one fresh server table row,
    ''' wrapped in whitespace literals, and with it its own nested schedule repeater.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As System.Web.UI.Control)
        Dim row As System.Web.UI.HtmlControls.HtmlTableRow
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        row = __BuildControl__control85()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Footer of the outer repeater, which writes the closing &lt;/table&gt; after the last outer
    ''' row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control116(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </table>" & vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Builds the outer repeater rptr_ipload. The instance is stored in the page's rptr_ipload
    ''' member before its templates are assigned, so page code can reach it and bind it. Its
    ''' templates build nothing until it binds; after that, one item is built for each data row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptr_ipload() As System.Web.UI.WebControls.Repeater
        Dim result As System.Web.UI.WebControls.Repeater
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        rptr_ipload = ctrl
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control82))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control84))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control116))
        ctrl.ID = "rptr_ipload"
        result = ctrl
        Return result
    End Function

End Class
End Namespace
