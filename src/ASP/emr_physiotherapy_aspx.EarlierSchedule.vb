Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_physiotherapy_aspx
    Inherits Global.EMR_Physiotherapy

    ''' <summary>
    ''' Builds the 60%-wide procselection cell of each loadDet row. Its child controls are appended
    ''' in the order they render, with whitespace literals between them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        ' Attributes set through IAttributeAccessor are written out as given, without server-side
        ' interpretation.
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 60%;")
        CType(cell, IAttributeAccessor).SetAttribute("class", "procselection")
        Dim generic133, generic142 As HtmlGenericControl
        Dim hidden144, hidden134, hidden135, hidden136, hidden137, hidden138, hidden139, hidden140, hidden141 As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        generic133 = __BuildControl__control133()
        parser.AddParsedSubObject(generic133)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden134 = __BuildControl__control134()
        parser.AddParsedSubObject(hidden134)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden135 = __BuildControl__control135()
        parser.AddParsedSubObject(hidden135)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden136 = __BuildControl__control136()
        parser.AddParsedSubObject(hidden136)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden137 = __BuildControl__control137()
        parser.AddParsedSubObject(hidden137)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden138 = __BuildControl__control138()
        parser.AddParsedSubObject(hidden138)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden139 = __BuildControl__control139()
        parser.AddParsedSubObject(hidden139)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden140 = __BuildControl__control140()
        parser.AddParsedSubObject(hidden140)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden141 = __BuildControl__control141()
        parser.AddParsedSubObject(hidden141)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        generic142 = __BuildControl__control142()
        parser.AddParsedSubObject(generic142)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden144 = __BuildControl__control144()
        parser.AddParsedSubObject(hidden144)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' A narrow last cell of each row that holds only whitespace.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 5%;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                 " & vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' Fills the row's Cells collection. The five cells render left to right in this add order, so
    ''' moving a call moves a column.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control120(__ctrl As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = __BuildControl__control121()
        __ctrl.Add(cell1)
        Dim cell2 As HtmlTableCell = __BuildControl__control124()
        __ctrl.Add(cell2)
        Dim cell3 As HtmlTableCell = __BuildControl__control130()
        __ctrl.Add(cell3)
        Dim cell4 As HtmlTableCell = __BuildControl__control132()
        __ctrl.Add(cell4)
        Dim cell5 As HtmlTableCell = __BuildControl__control145()
        __ctrl.Add(cell5)
    End Sub

    ''' <summary>
    ''' Builds the single row of each repeater item. MedRow is a plain class attribute, but tdRow is
    ''' a server ID; the RepeaterItem's naming container prefixes it, so the rendered ids differ per
    ''' item.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As HtmlTableRow
        Dim result As HtmlTableRow
        Dim row As New HtmlTableRow()
        row.TemplateControl = Me
        CType(row, IAttributeAccessor).SetAttribute("class", "MedRow")
        row.ID = "tdRow"
        __BuildControl__control120(row.Cells)
        result = row
        Return result
    End Function

    ''' <summary>
    ''' Item template of rptr_loadDet. It runs once for each item, adding that item's row between
    ''' whitespace literals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control118(__ctrl As Control)
        Dim row As HtmlTableRow
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        row = __BuildControl__control119()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            " & vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Footer template. It only closes a tbody and a table, so the header template has to open both
    ''' for the markup to balance.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control146(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </tbody> </table>" & vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Wires up the header, item and footer templates. None of them runs here; the Repeater invokes
    ''' them when it creates its header, items and footer.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrptr_loadDet() As Repeater
        Dim result As Repeater
        Dim repeater As New Repeater()
        ' The page field points at this instance so page code can bind it and read its items.
        rptr_loadDet = repeater
        repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control117))
        repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control118))
        repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control146))
        repeater.ID = "rptr_loadDet"
        result = repeater
        Return result
    End Function

    ''' <summary>
    ''' The Copy All image starts hidden through inline display:none. Its relative src resolves
    ''' against the page's URL.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As HtmlImage
        Dim result As HtmlImage
        Dim image As New HtmlImage()
        image.TemplateControl = Me
        image.ID = "imgselectallip"
        image.Src = "../img/copyall.png"
        CType(image, IAttributeAccessor).SetAttribute("title", "Copy All")
        CType(image, IAttributeAccessor).SetAttribute("style", "float: right; display: none;")
        result = image
        Return result
    End Function

    ''' <summary>
    ''' The template body is a resource slice, the image, then another slice. 21003 + 1398 = 22401
    ''' is where the second slice starts, and 22401 + 759 = 23160 is where control163's slice
    ''' begins.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control147(__ctrl As Control)
        Dim image As HtmlImage
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21003, 1398, True))
        image = __BuildControl__control148()
        parser.AddParsedSubObject(image)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22401, 759, True))
    End Sub

    ''' <summary>
    ''' DataBoundLiteralControl(2, 1) holds two static strings and one bound string, rendered
    ''' interleaved as static 0, bound 0, static 1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control153
        result = literal
        Return result
    End Function

    ''' <summary>
    ''' Shows a one-based row number, so the item at ItemIndex 2 shows "3". BindingContainer is cast
    ''' to RepeaterItem, so this handler only works inside a Repeater item.
    ''' </summary>
    Public Sub __DataBind__control153(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim rowNumber As DataBoundLiteralControl = __BuildControl__control153()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(rowNumber)
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' The readonly attribute stops the user from typing into this date box in the browser, and the
    ''' placeholder shows the expected shape.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control155() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "DateCss Mandatory ")
        CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
        input.Name = "txtphydate"
        input.ID = "txtphydate"
        CType(input, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
        AddHandler input.DataBinding, AddressOf __DataBinding__control155
        result = input
        Return result
    End Function

    ''' <summary>
    ''' CDate requires PDATE to convert to a date, so a DBNull or non-date value throws during
    ''' binding. The result is formatted with InvariantCulture: day 7 of month 4 prints as 07/04
    ''' followed by the four-digit year. The outer Convert.ToString receives a string and returns it
    ''' unchanged.
    ''' </summary>
    Public Sub __DataBinding__control155(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim input As HtmlInputText = CType(sender, HtmlInputText)
        ' BindingContainer is the RepeaterItem created for the current data item, so DataItem is
        ' that item's row.
        container = CType(input.BindingContainer, RepeaterItem)
        ' DataItem is typed Object, so this lookup by column name is late-bound and a wrong name
        ' fails only at run time. This file does not switch Option Strict on, and the project
        ' setting must allow such calls.
        input.Value = Convert.ToString(CDate(container.DataItem("PDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' A hidden copy of the same PDATE value in the same format, kept next to the read-only box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control156() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdndate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control156
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Follows the same conversion as the txtphydate handler and throws on the same non-date
    ''' values.
    ''' </summary>
    Public Sub __DataBinding__control156(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(CDate(container.DataItem("PDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control154() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim dateText As HtmlInputText
        Dim dateHidden As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                                    "))
        dateText = __BuildControl__control155()
        parser.AddParsedSubObject(dateText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        dateHidden = __BuildControl__control156()
        parser.AddParsedSubObject(dateHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' No options are added to this list here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control158() As HtmlSelect
        Dim result As HtmlSelect
        Dim selectControl As New HtmlSelect()
        selectControl.ID = "selfrequency"
        CType(selectControl, IAttributeAccessor).SetAttribute("class", "frequency")
        result = selectControl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnfrslno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control159
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Convert.ToString with a provider returns an empty string for DBNull. A null PHY_TIMES
    ''' therefore leaves the hidden value empty instead of throwing, unlike the CDate handlers.
    ''' </summary>
    Public Sub __DataBinding__control159(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(container.DataItem("PHY_TIMES"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control160() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnindex"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control160
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Zero-based, unlike the displayed number: the first item stores "0" here while its number
    ''' cell shows "1".
    ''' </summary>
    Public Sub __DataBinding__control160(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(container.ItemIndex, CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The cell holds the frequency list followed by its two hidden fields, in render order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control157() As HtmlTableCell
        Dim result As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim frequencySelect As HtmlSelect
        Dim slnoHidden, indexHidden As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        frequencySelect = __BuildControl__control158()
        parser.AddParsedSubObject(frequencySelect)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        slnoHidden = __BuildControl__control159()
        parser.AddParsedSubObject(slnoHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        indexHidden = __BuildControl__control160()
        parser.AddParsedSubObject(indexHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        result = cell
        Return result
    End Function

    ''' <summary>
    ''' The template consists of a single resource slice, 619 characters long, starting at 23160.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control163(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23160, 619, True))
    End Sub

    ''' <summary>
    ''' The first static string opens a row and a 5%-wide cell and ends with "(". The bound item
    ''' number follows, then the second string adds ")", closes that cell and opens an 18%-wide cell
    ''' for the controls that follow.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control165() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                            <tr style='cursor: auto;'>" & vbCrLf & "                                                                <td style=""width: 5%;"">" & vbCrLf & "                                                                    (" & vbCrLf & "                                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                                    )" & vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td style=""width: 18%"">" & vbCrLf & "                                                                    ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control165
        result = literal
        Return result
    End Function

    ''' <summary>
    ''' Index 0 renders as (1) and index 4 as (5).
    ''' </summary>
    Public Sub __DataBind__control165(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control166() As HtmlInputText
        Dim result As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "session")
        input.ID = "txtsession"
        AddHandler input.DataBinding, AddressOf __DataBinding__control166
        result = input
        Return result
    End Function

    ''' <summary>
    ''' The text box shows PSC_DESC, while the hidden field built next holds PSN_SLNO from the same
    ''' data item.
    ''' </summary>
    Public Sub __DataBinding__control166(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim input As HtmlInputText = CType(sender, HtmlInputText)
        container = CType(input.BindingContainer, RepeaterItem)
        input.Value = Convert.ToString(container.DataItem("PSC_DESC"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control167() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnsessioncode"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control167
        result = hidden
        Return result
    End Function

    Public Sub __DataBinding__control167(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(container.DataItem("PSN_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The label starts hidden and has no binding handler, so nothing from the data item is placed
    ''' in it here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control168() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim label As New HtmlGenericControl("label")
        label.TemplateControl = Me
        label.ID = "lblprocedure"
        CType(label, IAttributeAccessor).SetAttribute("class", "procedurename")
        CType(label, IAttributeAccessor).SetAttribute("style", "display: none")
        Dim parser As IParserAccessor = label
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        result = label
        Return result
    End Function

    ''' <summary>
    ''' There is no DataBinding handler, so the value is not taken from the data item.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control169() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnprocedurecodes"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control170() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnresultstatus"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control170
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' Copies PHY_RESULTSTATUS as text; DBNull gives an empty value.
    ''' </summary>
    Public Sub __DataBinding__control170(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(container.DataItem("PHY_RESULTSTATUS"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnstopdate"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control171
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' PHY_STOPDATE gets no fixed format, unlike PDATE. If the column holds a date, it renders in
    ''' the current culture's pattern, so its shape can vary between cultures.
    ''' </summary>
    Public Sub __DataBinding__control171(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(container.DataItem("PHY_STOPDATE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hdnmix, like hdnplist and hdncodedescremark below it, has no binding handler and receives no
    ''' value from the data item.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnmix"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnplist"
        result = hidden
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control174() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdncodedescremark"
        result = hidden
        Return result
    End Function

    ''' <summary>
    ''' The div holds only whitespace when built.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        div.TemplateControl = Me
        div.ID = "divprlist"
        CType(div, IAttributeAccessor).SetAttribute("class", "loadtab")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        result = div
        Return result
    End Function

    ''' <summary>
    ''' The second static string closes a cell and row with &lt;/td&gt;&lt;/tr&gt;, then adds a
    ''' hidden MarkingRow row whose single cell spans 12 columns around divMarkingTableip. As
    ''' literal text, tdSub and divMarkingTableip appear unchanged in every item, while
    ''' server-control IDs such as txtsession get each item's naming prefix.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control176() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                                    " & vbCrLf & "                                                                </td>" & vbCrLf & "                                                            </tr>" & vbCrLf & "                                                            <tr class='MarkingRow' style=""display: none"" id=""tdSub"">" & vbCrLf & "                                                                <td colspan=""12"">" & vbCrLf & "                                                                    <div id=""divMarkingTableip"" class=""ClassDivMarkingTable LGBorder"">" & vbCrLf & "                                                                    </div>" & vbCrLf & "                                                                </td>" & vbCrLf & "                                                            </tr>" & vbCrLf & "                                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control176
        result = literal
        Return result
    End Function
End Class
End Namespace
