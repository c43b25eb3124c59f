Option Explicit On


Namespace ASP
Partial Public Class emr_physiotherapy_aspx
    Inherits Global.EMR_Physiotherapy

    ''' <summary>
    ''' Builds the control tree for a schedule section of the page. The tree is an UpdatePanel
    ''' holding a data repeater, a second div, an initially hidden details div with two repeaters,
    ''' and two hidden buttons, plus standalone fields: a diagnosis box, status images, a save
    ''' button and hidden inputs. Each builder creates one control, sets its ID and attributes,
    ''' stores it in a page field when it sits directly on the page, and returns it. Parents attach
    ''' children with IParserAccessor.AddParsedSubObject, and that call order is the render order.
    ''' Repeater templates are wrapped in CompiledTemplateBuilder, so their controls are built once
    ''' per data item and filled by DataBinding handlers reading that item's DataItem columns.
    ''' </summary>
    Public Sub __DataBind__control176(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' The cast assumes this literal sits inside a Repeater item template. In any other
        ' container BindingContainer is not a RepeaterItem, and CType throws InvalidCastException.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes the add-procedure icon only when PHY_RESULTSTATUS is not "Y" and PHY_STOPDATE is
        ' empty. Both operands of Or are evaluated, and IIf evaluates both result strings too.
        ' Example: status "N" with an empty stop date gives False Or False, so the img tag is
        ' written. Status "Y", or any non-empty stop date, gives True, so the bound slot gets an
        ' empty string and no icon appears. A DBNull stop date becomes "" through ToString, so it
        ' counts as empty.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(container.DataItem("PHY_RESULTSTATUS").ToString() = "Y" Or Not (container.DataItem("PHY_STOPDATE").ToString() = ""), "", "<img src='../Img/Tool-Add.png' alt='' id='btnviewprocip' title='PROCEDURE SELECT' class='' style='padding: 0px;cursor: pointer;'>"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Item template of rptr_ipschedule, run once per data item of that repeater. Children render
    ''' in the order they are added, so moving an AddParsedSubObject call moves that element in the
    ''' output HTML. The whitespace literals only reproduce the markup's line breaks and
    ''' indentation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control164(ByVal __ctrl As System.Web.UI.Control)
        ' Built at its declaration so that it becomes the item's first child, ahead of the text
        ' input.
        Dim headLiteral As System.Web.UI.DataBoundLiteralControl = __BuildControl__control165()
        Dim hidden7 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim generic2 As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim tailLiteral As System.Web.UI.DataBoundLiteralControl
        Dim inputText As System.Web.UI.HtmlControls.HtmlInputText
        Dim hidden1 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim generic1 As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim hidden2, hidden3, hidden4, hidden5, hidden6 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(headLiteral)
        inputText = __BuildControl__control166()
        parser.AddParsedSubObject(inputText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        hidden1 = __BuildControl__control167()
        parser.AddParsedSubObject(hidden1)
        ' A block of static markup held in the page's string resource renders here, between
        ' hidden1 and generic1.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23779, 265, True))
        generic1 = __BuildControl__control168()
        parser.AddParsedSubObject(generic1)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        hidden2 = __BuildControl__control169()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        hidden3 = __BuildControl__control170()
        parser.AddParsedSubObject(hidden3)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        hidden4 = __BuildControl__control171()
        parser.AddParsedSubObject(hidden4)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        hidden5 = __BuildControl__control172()
        parser.AddParsedSubObject(hidden5)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        hidden6 = __BuildControl__control173()
        parser.AddParsedSubObject(hidden6)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        hidden7 = __BuildControl__control174()
        parser.AddParsedSubObject(hidden7)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))
        generic2 = __BuildControl__control175()
        parser.AddParsedSubObject(generic2)
        ' This literal's DataBinding handler is the method at the top of this file, so the
        ' add-procedure icon is the last thing rendered in each item.
        tailLiteral = __BuildControl__control176()
        parser.AddParsedSubObject(tailLiteral)
    End Sub

    ''' <summary>
    ''' Footer of rptr_ipschedule. It writes only a closing table tag, so the matching opening tag
    ''' has to be emitted before the items.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control177(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            </table>" & vbCrLf & "                                                        "))
    End Sub

    ''' <summary>
    ''' Builds rptr_ipschedule, which sits inside a cell of Repeater2's row and so is built again
    ''' for every Repeater2 item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control162() As System.Web.UI.WebControls.Repeater
        Dim result As System.Web.UI.WebControls.Repeater
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        ' The repeater runs the header builder once, the item builder once per data item and the
        ' footer builder once after the items. Each run happens when the repeater creates its
        ' items, not here.
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control163))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control164))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control177))
        ' No page field is set, unlike Repeater2 or rptr_load, because a separate instance exists
        ' per Repeater2 item. Code reaches it through FindControl on that RepeaterItem.
        ctrl.ID = "rptr_ipschedule"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden input that carries the outer row's physiocode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control178() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnphycode"
        ' The value is filled only when the enclosing repeater binds. Before DataBind it keeps
        ' whatever it was built or posted with.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control178
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The BindingContainer here is Repeater2's item, not an rptr_ipschedule item, because the
    ''' input is placed beside that repeater in the outer row's cell.
    ''' </summary>
    Public Sub __DataBinding__control178(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' An empty physiocode, including DBNull whose ToString is "", yields ""; any other value
        ' passes through Convert.ToString. Example: a physiocode of 12 becomes "12", and a DBNull
        ' becomes "".
        target.Value = System.Convert.ToString(IIf(container.DataItem("physiocode").ToString() = "", "", container.DataItem("physiocode")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Cell spanning three columns that holds the nested schedule repeater followed by the hidden
    ''' physiocode input.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control161() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.ColSpan = 3
        Dim scheduleRepeater As System.Web.UI.WebControls.Repeater
        Dim phyCodeHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        scheduleRepeater = __BuildControl__control162()
        parser.AddParsedSubObject(scheduleRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        ' Added after the repeater in the same cell, so it is a child of the outer row. It binds
        ' against that row's data, not against the nested repeater's items.
        phyCodeHidden = __BuildControl__control178()
        parser.AddParsedSubObject(phyCodeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Cell holding only whitespace. It still renders as a td and is the fifth of the row's six
    ''' cells.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control179() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Sixth cell, shaped like the fifth: whitespace only.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control180() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The Add order is the left-to-right column order. The cell carrying the nested repeater is
    ''' therefore the fourth td, and cells five and six follow it empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control151(ByVal __ctrl As System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim cell1 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control152()
        __ctrl.Add(cell1)
        Dim cell2 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control154()
        __ctrl.Add(cell2)
        Dim cell3 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control157()
        __ctrl.Add(cell3)
        Dim cell4 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control161()
        __ctrl.Add(cell4)
        Dim cell5 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control179()
        __ctrl.Add(cell5)
        Dim cell6 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control180()
        __ctrl.Add(cell6)
    End Sub

    ''' <summary>
    ''' One row of Repeater2, styled by the MedRow class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control150() As System.Web.UI.HtmlControls.HtmlTableRow
        Dim result As System.Web.UI.HtmlControls.HtmlTableRow
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableRow = New System.Web.UI.HtmlControls.HtmlTableRow()
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "MedRow")
        ' Every Repeater2 item builds a row with the ID tdRow. RepeaterItem is a naming container,
        ' so the rendered client ids still differ per item.
        ctrl.ID = "tdRow"
        __BuildControl__control151(ctrl.Cells)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Item template of Repeater2: each data item produces leading whitespace, the row, and
    ''' trailing whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control149(ByVal __ctrl As System.Web.UI.Control)
        Dim row As System.Web.UI.HtmlControls.HtmlTableRow
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        row = __BuildControl__control150()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Footer of Repeater2. It writes only the closing table tag, so the opening tag must appear
    ''' earlier in the output.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control181(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </table>" & vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Builds Repeater2 and stores it in the page field so page code can bind it directly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRepeater2() As System.Web.UI.WebControls.Repeater
        Dim result As System.Web.UI.WebControls.Repeater
        Dim ctrl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        ' The field is set before the templates are assigned. The templates themselves run later,
        ' when the repeater creates its items during binding.
        Repeater2 = ctrl
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control147))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control149))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control181))
        ctrl.ID = "Repeater2"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Div that groups the two detail repeaters and is stored in the divLoadDetails field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLoadDetails() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim result As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divLoadDetails = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divLoadDetails"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "slidepro LGBorder PhysioDet")
        ' display: none keeps the div hidden on first render, and overflow: hidden clips any
        ' content wider than it. The style has to change before the div can be seen.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; border: none;" & vbCrLf & "                                    font-size: 12px; margin-top: 0px; box-sizing: border-box; overflow: hidden; display: none;")
        Dim loadDetRepeater, detailRepeater As System.Web.UI.WebControls.Repeater
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        ' rptr_loadDet renders before Repeater2 inside the div, following the markup order.
        loadDetRepeater = __BuildControlrptr_loadDet()
        parser.AddParsedSubObject(loadDetRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        detailRepeater = __BuildControlRepeater2()
        parser.AddParsedSubObject(detailRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden button whose ID is listed among UpdatePanel1's asynchronous postback triggers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtloaddate() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        btloaddate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btloaddate"
        ' With display: none the user cannot click the button, so any click on it must be raised
        ' programmatically.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
        ctrl.Value = "load date"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden button set up like btloaddate, but its ID is not among UpdatePanel1's triggers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnLoadDetails() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        btnLoadDetails = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnLoadDetails"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
        ' The caption is never visible while the button stays hidden.
        ctrl.Value = "load Prev Schedule"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Content template of UpdatePanel1, run when the panel instantiates its content. The output
    ''' order is: static resource markup, the rptPhysioData repeater, a closing div tag, the div
    ''' from __BuildControldivload, divLoadDetails, then the two hidden buttons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As System.Web.UI.Control)
        Dim physioDataRepeater As System.Web.UI.WebControls.Repeater
        Dim loadDiv, loadDetailsDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim loadDateButton, loadDetailsButton As System.Web.UI.HtmlControls.HtmlInputButton
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24044, 256, True))
        physioDataRepeater = __BuildControlrptPhysioData()
        parser.AddParsedSubObject(physioDataRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                                "))
        loadDiv = __BuildControldivload()
        parser.AddParsedSubObject(loadDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        loadDetailsDiv = __BuildControldivLoadDetails()
        parser.AddParsedSubObject(loadDetailsDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        loadDateButton = __BuildControlbtloaddate()
        parser.AddParsedSubObject(loadDateButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        loadDetailsButton = __BuildControlbtnLoadDetails()
        parser.AddParsedSubObject(loadDetailsButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Makes btloaddate's ServerClick refresh UpdatePanel1 through an asynchronous postback instead
    ''' of a full page postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control183() As System.Web.UI.AsyncPostBackTrigger
        Dim result As System.Web.UI.AsyncPostBackTrigger
        Dim trigger As System.Web.UI.AsyncPostBackTrigger = New System.Web.UI.AsyncPostBackTrigger()
        ' ControlID is looked up by ID when the panel sets up its triggers. If the button is
        ' renamed without changing this string, the lookup finds no control and the panel raises
        ' an error.
        trigger.ControlID = "btloaddate"
        ' EventName must name an event the target control exposes; ServerClick is the server click
        ' event of the HTML input button controls.
        trigger.EventName = "ServerClick"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Same kind of trigger for the control with ID btnfreqchange, which is found by that ID at
    ''' runtime.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control184() As System.Web.UI.AsyncPostBackTrigger
        Dim result As System.Web.UI.AsyncPostBackTrigger
        Dim trigger As System.Web.UI.AsyncPostBackTrigger = New System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btnfreqchange"
        trigger.EventName = "ServerClick"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Same kind of trigger for the control with ID btncopy.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control185() As System.Web.UI.AsyncPostBackTrigger
        Dim result As System.Web.UI.AsyncPostBackTrigger
        Dim trigger As System.Web.UI.AsyncPostBackTrigger = New System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btncopy"
        trigger.EventName = "ServerClick"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Adds all three triggers; a ServerClick on any of those three controls posts back
    ''' asynchronously and refreshes UpdatePanel1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control182(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)
        Dim trigger1 As System.Web.UI.AsyncPostBackTrigger = __BuildControl__control183()
        __ctrl.Add(trigger1)
        Dim trigger2 As System.Web.UI.AsyncPostBackTrigger = __BuildControl__control184()
        __ctrl.Add(trigger2)
        Dim trigger3 As System.Web.UI.AsyncPostBackTrigger = __BuildControl__control185()
        __ctrl.Add(trigger3)
    End Sub

    ''' <summary>
    ''' Builds UpdatePanel1 and stores it in the page field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
        Dim result As System.Web.UI.UpdatePanel
        Dim ctrl As System.Web.UI.UpdatePanel = New System.Web.UI.UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.TemplateControl = Me
        ' The content builder is only stored here; the panel calls it when it creates its content.
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control37))
        ctrl.ID = "UpdatePanel1"
        __BuildControl__control182(ctrl.Triggers)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Multi-line diagnosis box stored in the txtDiagnosis field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtDiagnosis() As System.Web.UI.HtmlControls.HtmlTextArea
        Dim result As System.Web.UI.HtmlControls.HtmlTextArea
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTextArea = New System.Web.UI.HtmlControls.HtmlTextArea()
        txtDiagnosis = ctrl
        ctrl.TemplateControl = Me
        ctrl.Name = "txtDiagnosis"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        ' readonly stops typing in the browser, but unlike disabled it still posts the field's
        ' value. Server code therefore receives whatever text the box holds.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "3000")
        ctrl.ID = "txtDiagnosis"
        ctrl.Rows = 5
        ctrl.Cols = 40
        ' Example: the 105% width is capped by max-width 100%, so the box ends up as wide as its
        ' container. max-height 150px caps its height regardless of the five-row setting.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 105%; max-width: 100%;" & vbCrLf & "                                        max-height: 150px;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Status images stored in page fields. Each floats left, so the icons line up side by side.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgselectalliplegend() As System.Web.UI.HtmlControls.HtmlImage
        Dim result As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As System.Web.UI.HtmlControls.HtmlImage = New System.Web.UI.HtmlControls.HtmlImage()
        imgselectalliplegend = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "imgselectalliplegend"
        ctrl.Src = "../img/copyall.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "float: left;" & vbCrLf & "                                            margin-top: -1px")
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgentered() As System.Web.UI.HtmlControls.HtmlImage
        Dim result As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As System.Web.UI.HtmlControls.HtmlImage = New System.Web.UI.HtmlControls.HtmlImage()
        imgentered = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "imgentered"
        ctrl.Src = "../img/ConfirmGreen.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "float: left;" & vbCrLf & "                                            margin-top: -1px;")
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgstopped() As System.Web.UI.HtmlControls.HtmlImage
        Dim result As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As System.Web.UI.HtmlControls.HtmlImage = New System.Web.UI.HtmlControls.HtmlImage()
        imgstopped = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "imgstopped"
        ctrl.Src = "../img/stopprocess.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "float: left;" & vbCrLf & "                                            margin-top: -1px;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Unlike the other status images, this one fixes its size at 15 by 15 pixels.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgContinued() As System.Web.UI.HtmlControls.HtmlImage
        Dim result As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As System.Web.UI.HtmlControls.HtmlImage = New System.Web.UI.HtmlControls.HtmlImage()
        imgContinued = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "imgContinued"
        ctrl.Src = "../img/continue.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "float: left;" & vbCrLf & "                                            width: 15px; height: 15px; margin-top: -1px;")
        result = ctrl
        Return result
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgCancelled() As System.Web.UI.HtmlControls.HtmlImage
        Dim result As System.Web.UI.HtmlControls.HtmlImage
        Dim ctrl As System.Web.UI.HtmlControls.HtmlImage = New System.Web.UI.HtmlControls.HtmlImage()
        imgCancelled = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "imgCancelled"
        ctrl.Src = "../img/Rejected.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "float: left;" & vbCrLf & "                                            margin-top: -1px")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Save button; with type button the browser does not submit the form from this input by
    ''' itself.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        btSave = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btSave"
        ctrl.Name = "btSave"
        ' Value is the caption shown on the button.
        ctrl.Value = "Save[Alt+S]"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100px;" & vbCrLf & "                                        margin-right: 3px; float: right; height: 30px;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden button with no caption, stored in btnLoaddata; with display: none it cannot be
    ''' clicked by the user.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnLoaddata() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim result As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        btnLoaddata = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnLoaddata"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden input built with no value. On postback it takes whatever the form field posts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnapplyall() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnapplyall = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnapplyall"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Starts with an explicit empty value. On postback it is replaced by the value the browser
    ''' posts for this field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidPhysioCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidPhysioCode = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidPhysioCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same setup as hidPhysioCode: an empty start, filled from the posted form on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidphyDetCode() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidphyDetCode = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidphyDetCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        result = ctrl
        Return result
    End Function
End Class
End Namespace
