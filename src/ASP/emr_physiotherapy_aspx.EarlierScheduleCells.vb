Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class emr_physiotherapy_aspx
        Inherits Global.EMR_Physiotherapy

        ''' <summary>
        ''' Builds the hidden "divload" panel, which holds two repeaters, and the cells and hidden
        ''' fields of each repeater row that lists earlier physiotherapy schedule entries. Each
        ''' builder creates a control, sets its id and attributes, and appends its children through
        ''' IParserAccessor in markup order, with whitespace literals in between. The cell builders
        ''' call child builders, so one call returns a finished cell subtree. Controls that show row
        ''' data register a DataBinding handler that runs only when the repeater binds. Each handler
        ''' casts BindingContainer to the RepeaterItem it belongs to and reads one named column from
        ''' its DataItem into the control.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivload() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ' The panel is stored in the divload field before its children are added, so page code
            ' reaches this same instance through the field.
            divload = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divload"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "slidepro LGBorder PhysioDet")
            ' The inline display:none hides the whole panel, with both repeaters inside it, until
            ' its display style is changed.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; border: none;" & vbCrLf & "                                    font-size: 12px; margin-top: 0px; box-sizing: border-box; overflow: hidden; display: none;")
            Dim loadRepeater As Repeater
            Dim ipLoadRepeater As Repeater
            Dim parser As IParserAccessor = ctrl
            ' Whitespace literals only reproduce the markup's indentation in the output; the order
            ' of AddParsedSubObject calls sets render order, so the rptr_load repeater renders
            ' before rptr_ipload.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            loadRepeater = __BuildControlrptr_load()
            parser.AddParsedSubObject(loadRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            ipLoadRepeater = __BuildControlrptr_ipload()
            parser.AddParsedSubObject(ipLoadRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control117(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The literal's text is read from the page's string resource; the first two arguments
            ' locate that text in the resource, and the flag marks it as ASCII-only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19108, 1895, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control122() As DataBoundLiteralControl
            ' Two static strings and one bound slot render interleaved as static 0, bound 0,
            ' static 1, so the row number sits between two newline-and-indent runs.
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control122
            Return ctrl
        End Function

        Public Sub __DataBind__control122(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' ItemIndex is zero-based, so adding 1 gives a one-based serial number: the third row,
            ' index 2, shows "3". The cast needs the control to sit directly inside a repeater
            ' item template; anywhere else it throws InvalidCastException.
            ctrl.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control123() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSlno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control123
            Return ctrl
        End Function

        Public Sub __DataBinding__control123(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' Holds the same one-based number as the visible serial, so the row's serial travels
            ' with the posted form.
            ctrl.Value = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            ' The serial cell contains the visible number first and then its hidden copy.
            Dim rowNumber As DataBoundLiteralControl = __BuildControl__control122()
            Dim slnoHidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(rowNumber)
            slnoHidden = __BuildControl__control123()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control125() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' Browsers do not post disabled inputs, so this date box is display-only; hdndate is
            ' bound to the same PDATE value in the same format.
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "DateCss Mandatory ")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ctrl.Name = "txtphydate"
            ctrl.ID = "txtphydate"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control125
            Return ctrl
        End Function

        Public Sub __DataBinding__control125(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputText = DirectCast(sender, HtmlInputText)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' CDate needs PDATE to hold a date or a convertible value; a DBNull or unparseable
            ' value throws during binding. The invariant format pads day and month, so day 5 of
            ' month 3 renders as "05/03/" followed by the four-digit year, whatever the server
            ' culture.
            ctrl.Value = Convert.ToString(CDate(item.DataItem("PDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control126() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPhyStatus"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control126
            Return ctrl
        End Function

        Public Sub __DataBinding__control126(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' Calling ToString on the column value turns a DBNull into an empty string, so a
            ' missing status binds as empty rather than failing.
            ctrl.Value = Convert.ToString(item.DataItem("PHY_RESULTSTATUS").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPhyStopDate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control127
            Return ctrl
        End Function

        Public Sub __DataBinding__control127(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' The stop date is copied as the column's own ToString text, not reformatted, so its
            ' layout follows the value's type and the server culture, unlike the dd/MM/yyyy date
            ' box.
            ctrl.Value = Convert.ToString(item.DataItem("PHY_STOPDATE").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnStartDate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control128
            Return ctrl
        End Function

        Public Sub __DataBinding__control128(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' Copied unformatted like the stop date, so StartDate text may differ in layout from
            ' the visible PDATE date.
            ctrl.Value = Convert.ToString(item.DataItem("StartDate").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control129() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnEnddate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control129
            Return ctrl
        End Function

        Public Sub __DataBinding__control129(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.DataItem("EndDate").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control124() As HtmlTableCell
            ' The date cell contains the visible read-only date followed by four hidden fields
            ' carrying status, stop, start and end dates for the same row.
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            Dim dateText As HtmlInputText
            Dim statusHidden, stopDateHidden, startDateHidden, endDateHidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                                    "))
            ' The hidden fields follow the date box in a fixed order; reordering these calls
            ' changes only their order in the rendered cell.
            dateText = __BuildControl__control125()
            parser.AddParsedSubObject(dateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            statusHidden = __BuildControl__control126()
            parser.AddParsedSubObject(statusHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            stopDateHidden = __BuildControl__control127()
            parser.AddParsedSubObject(stopDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            startDateHidden = __BuildControl__control128()
            parser.AddParsedSubObject(startDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            endDateHidden = __BuildControl__control129()
            parser.AddParsedSubObject(endDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control131() As DataBoundLiteralControl
            ' Same two-static, one-bound layout as the serial literal; here the bound slot carries
            ' the row's session name.
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control131
            Return ctrl
        End Function

        Public Sub __DataBind__control131(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' The session name is shown as plain cell text; hdnSessionName is bound to the same
            ' column as a hidden copy.
            ctrl.SetDataBoundString(0, Convert.ToString(item.DataItem("sessionName").ToString(), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 20%;")
            ' The session cell has a single child, so the session name text is the cell's entire
            ' content.
            Dim sessionText As DataBoundLiteralControl = __BuildControl__control131()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(sessionText)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control133() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            ctrl.ID = "lblprocedure"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "procedurename")
            ' The label has no binding handler and holds only whitespace, so it renders empty and
            ' hidden; its content comes only from whatever sets it after this builder runs.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control134() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' No DataBinding handler is attached, so this field's value is not set by repeater
            ' binding.
            ctrl.ID = "hdnprocedurecodes"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control135() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnmix"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control135
            Return ctrl
        End Function

        Public Sub __DataBinding__control135(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' Receives the prdata column, the same value that hdnplist receives.
            ctrl.Value = Convert.ToString(item.DataItem("prdata").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control136() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnplist"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control136
            Return ctrl
        End Function

        Public Sub __DataBinding__control136(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' Same prdata value as hdnmix, so both fields hold identical text after binding.
            ctrl.Value = Convert.ToString(item.DataItem("prdata").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control137() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSessionCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control137
            Return ctrl
        End Function

        Public Sub __DataBinding__control137(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' sessionCode and sessionName are kept side by side in hidden fields so a row carries
            ' both the code and its display name.
            ctrl.Value = Convert.ToString(item.DataItem("sessionCode").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control138() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSessionName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control138
            Return ctrl
        End Function

        Public Sub __DataBinding__control138(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(item.DataItem("sessionName").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control139() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncodedescremark"
            ' Like hdnprocedurecodes, this field has no binding handler and starts empty.
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control140() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnsaved"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control140
            Return ctrl
        End Function

        Public Sub __DataBinding__control140(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' The saved column's ToString text is copied as is; a DBNull becomes an empty string.
            ctrl.Value = Convert.ToString(item.DataItem("saved").ToString(), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control141() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control141
            Return ctrl
        End Function

        Public Sub __DataBinding__control141(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' Uses the same CDate and dd/MM/yyyy formatting as the disabled date box, so this
            ' hidden field posts the date that box shows.
            ctrl.Value = Convert.ToString(CDate(item.DataItem("PDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control143() As DataBoundLiteralControl
            ' One static string and one bound slot render as the static newline-and-indent
            ' followed by the bound text, with nothing after it.
            Dim ctrl As New DataBoundLiteralControl(1, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                        ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control143
            Return ctrl
        End Function

        Public Sub __DataBind__control143(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' The prlist text becomes the entire content of divprlist, written as literal page
            ' output after the leading whitespace.
            ctrl.SetDataBoundString(0, Convert.ToString(item.DataItem("prlist").ToString(), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control142() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.ID = "divprlist"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "loadtab")
            ' The div's only child is the bound literal, so the div's content is exactly the row's
            ' prlist value after the indentation.
            Dim listText As DataBoundLiteralControl = __BuildControl__control143()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(listText)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control144() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnphycode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control144
            Return ctrl
        End Function

        Public Sub __DataBinding__control144(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(ctrl.BindingContainer, RepeaterItem)
            ' IIf evaluates both branches, so physiocode is read twice whatever the outcome; an
            ' empty or DBNull value yields an empty string, and any other value passes through
            ' Convert.ToString with the current culture.
            ctrl.Value = Convert.ToString(IIf(item.DataItem("physiocode").ToString() = "", "", item.DataItem("physiocode")), CultureInfo.CurrentCulture)
        End Sub
    End Class
End Namespace
