Option Explicit On


Namespace ASP
Partial Public Class emr_physiotherapy_aspx
    Inherits Global.EMR_Physiotherapy

    '''<summary>
    '''__BuildControl__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control58() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Date cell of rptr_load's row, 10% wide. It holds the shared date box followed by four
        ' hidden inputs, with whitespace literals between them.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell = ctrl

        __ctrl.Attributes("style") = "width: 10%;"

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' Leading whitespace only; it reproduces the markup's line breaks ahead of the date box.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                                    "))

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputText

        ' control59 forwards to control90, so this date box shows PDATE in dd/MM/yyyy and is
        ' read-only in the browser.
        __ctrl2 = Me.__BuildControl__control59

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl3 = Me.__BuildControl__control60

        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl4 = Me.__BuildControl__control61

        __parser.AddParsedSubObject(__ctrl4)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl5 = Me.__BuildControl__control62

        __parser.AddParsedSubObject(__ctrl5)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl6 = Me.__BuildControl__control63

        __parser.AddParsedSubObject(__ctrl6)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))


        __ctrl = ctrl

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control65 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65() As System.Web.UI.DataBoundLiteralControl

        ' Two static strings and one bound string. DataBoundLiteralControl renders static and
        ' bound parts alternately, starting with static, so the output is newline-indent, the
        ' session name, then newline-indent.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.SetStaticString(0, vbCrLf & "                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")

        ' Registers the handler that fills the bound slot when the rptr_load item binds.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control65)

        Return ctrl

    End Function

    ''' <summary>
    ''' Writes the row's sessionName into the literal's only bound slot; a DBNull name becomes ""
    ''' through ToString.
    ''' </summary>
    Public Sub __DataBind__control65(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        ' Assumes the literal sits in a Repeater item; elsewhere this CType throws
        ' InvalidCastException.
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        __ctrl.SetDataBoundString(0, Global.System.Convert.ToString( _
          Container.DataItem("sessionName").ToString, _
          Global.System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control64 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Session-name cell, 20% wide, whose only child is the bound literal from control65.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell = ctrl

        __ctrl.Attributes("style") = "width: 20%;"

        Dim __ctrl2 As System.Web.UI.DataBoundLiteralControl

        __ctrl2 = Me.__BuildControl__control65

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(__ctrl2)

        __ctrl = ctrl

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control67 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlGenericControl

        ' Label with class procedurename, hidden by display: none and containing only whitespace.
        ' Nothing shows until its content and style are changed.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        ctrl.ID = "lblprocedure"


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = ctrl

        __ctrl.Attributes("class") = "procedurename"

        __ctrl.Attributes("style") = "display: none"

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __ctrl = ctrl

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control68 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control68() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdnprocedurecodes has no binding handler, so data never sets it. It starts empty and
        ' carries a value only when the form posts one back.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnprocedurecodes"

        __ctrl = ctrl

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control69 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdnmix, filled from the prdata column when the row binds.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnmix"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control69)

        __ctrl = ctrl

        Return __ctrl

    End Function

    Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull prdata gives "" through ToString; any other value is stored as its string form.
        __ctrl.Value = Global.System.Convert.ToString( _
          Container.DataItem("prdata").ToString, _
          Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control70 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control70() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdnplist, also bound to prdata.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnplist"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control70)

        __ctrl = ctrl

        Return __ctrl

    End Function

    Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads the same prdata column as hdnmix, so both inputs start every row with equal
        ' values.
        __ctrl.Value = Global.System.Convert.ToString( _
          Container.DataItem("prdata").ToString, _
          Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control71 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control71() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdnSessionCode, bound to the row's sessionCode.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnSessionCode"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control71)

        __ctrl = ctrl

        Return __ctrl

    End Function

    Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The session code is kept as a form field so it travels back with the postback; a DBNull
        ' gives "".
        __ctrl.Value = Global.System.Convert.ToString( _
          Container.DataItem("sessionCode").ToString, _
          Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control72 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control72() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdnSessionName, bound to sessionName.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnSessionName"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control72)

        __ctrl = ctrl

        Return __ctrl

    End Function

    Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Holds the same sessionName that control65 shows as text. The visible copy cannot post
        ' back, but this hidden copy does.
        __ctrl.Value = Global.System.Convert.ToString( _
          Container.DataItem("sessionName").ToString, _
          Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control73 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control73() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdncodedescremark has no binding handler, so it starts empty until the form posts a
        ' value for it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdncodedescremark"

        __ctrl = ctrl

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control74 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control74() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdnsaved, bound to the row's saved column.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnsaved"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control74)

        __ctrl = ctrl

        Return __ctrl

    End Function

    Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Stores the saved column's ToString, whatever its type; for example a DBNull becomes "".
        __ctrl.Value = Global.System.Convert.ToString( _
          Container.DataItem("saved").ToString, _
          Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control75 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control75() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdndate, the hidden copy of the row's PDATE.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdndate"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control75)

        __ctrl = ctrl

        Return __ctrl

    End Function

    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' PDATE must hold a value CDate can convert; a DBNull there stops binding with a cast
        ' error. InvariantCulture makes the "/" in the format a literal slash on any server
        ' culture. The outer Convert.ToString gets a string, so the CurrentCulture passed to it
        ' changes nothing. Day and month are always two digits, with a leading zero below ten.
        __ctrl.Value = Global.System.Convert.ToString( _
          CDate(Container.DataItem("PDATE")).ToString("dd/MM/yyyy", Global.System.Globalization.CultureInfo.InvariantCulture), _
          Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control77 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control77() As System.Web.UI.DataBoundLiteralControl

        ' One static and one bound string render as newline-indent followed by the prlist text.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)

        ctrl.SetStaticString(0, vbCrLf & "                                                        ")

        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control77)

        Return ctrl

    End Function

    Public Sub __DataBind__control77(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' prlist is written straight into divprlist as the div's content; a DBNull gives an empty
        ' div.
        __ctrl.SetDataBoundString(0, Global.System.Convert.ToString( _
          Container.DataItem("prlist").ToString, _
          Global.System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control76 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control76() As System.Web.UI.HtmlControls.HtmlGenericControl

        ' divprlist, class loadtab, holding the prlist literal from control77.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ctrl.ID = "divprlist"


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = ctrl

        __ctrl.Attributes("class") = "loadtab"

        Dim __ctrl2 As System.Web.UI.DataBoundLiteralControl

        __ctrl2 = Me.__BuildControl__control77

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(__ctrl2)

        __ctrl = ctrl

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control78 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control78() As System.Web.UI.DataBoundLiteralControl

        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ' Output is newline-indent, the add-procedure icon or nothing, then newline, indent,
        ' newline, indent.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.SetStaticString(0, vbCrLf & "                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                    " & vbCrLf & "                                                    ")

        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control78)

        Return ctrl

    End Function

    Public Sub __DataBind__control78(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same rule as the icon in rptr_ipschedule's items, with the image id btnviewproc; <> ""
        ' tests the same thing as Not (= ""). Example: status "Y" with an empty stop date gives
        ' True Or False, so the slot is empty. Status "N" with an empty stop date gives False, so
        ' the img tag renders.
        __ctrl.SetDataBoundString(0, Global.System.Convert.ToString( _
          IIf(Container.DataItem("PHY_RESULTSTATUS").ToString = "Y" Or Container.DataItem("PHY_STOPDATE").ToString <> "", "", "<img src='../Img/Tool-Add.png' alt='' id='btnviewproc' title='PROCEDURE SELECT' class='' style='padding: 0px;cursor: pointer;'>"), _
          Global.System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control79 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control79() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' hdnphycode for rptr_load rows, bound to physiocode.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnphycode"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control79)

        __ctrl = ctrl

        Return __ctrl

    End Function

    Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' An empty or DBNull physiocode yields ""; otherwise the value is stored as text, e.g. 7
        ' becomes "7".
        __ctrl.Value = Global.System.Convert.ToString( _
          IIf(Container.DataItem("physiocode").ToString = "", "", Container.DataItem("physiocode")), _
          Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control66 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control66() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Procedure-selection cell, 60% wide, class procselection. All child builders run first
        ' and are attached afterwards; only the attach order decides the rendered order.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell = ctrl

        __ctrl.Attributes("style") = "width: 60%;"

        __ctrl.Attributes("class") = "procselection"

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlGenericControl

        __ctrl2 = Me.__BuildControl__control67

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl3 = Me.__BuildControl__control68

        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl4 = Me.__BuildControl__control69

        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl5 = Me.__BuildControl__control70

        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl6 = Me.__BuildControl__control71

        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl7 = Me.__BuildControl__control72

        Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl8 = Me.__BuildControl__control73

        Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl9 = Me.__BuildControl__control74

        Dim __ctrl10 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl10 = Me.__BuildControl__control75

        Dim __ctrl11 As System.Web.UI.HtmlControls.HtmlGenericControl

        __ctrl11 = Me.__BuildControl__control76

        Dim __ctrl12 As System.Web.UI.DataBoundLiteralControl

        __ctrl12 = Me.__BuildControl__control78

        Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl13 = Me.__BuildControl__control79

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The whitespace literals between children only reproduce the markup's indentation.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl4)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl5)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl6)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl7)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl8)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl9)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl10)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        __parser.AddParsedSubObject(__ctrl11)

        ' No whitespace literal is added between divprlist, the icon literal and hdnphycode, so
        ' they render back to back apart from the icon literal's own static strings.
        __parser.AddParsedSubObject(__ctrl12)

        __parser.AddParsedSubObject(__ctrl13)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))


        __ctrl = ctrl

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control80 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control80() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Copy-icon cell, 5% wide. The img is plain markup, not a server control, so server code
        ' cannot reach it and its id gets no per-row prefix.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell = ctrl

        __ctrl.Attributes("style") = "width: 5%;"

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                 <img id='imgCopy' class='imgCopy' src='../img/copyall.png' title='Copy selected date procdure to below dates' />" & vbCrLf & "                                                "))

        __ctrl = ctrl

        Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the cells in column order: the first cell (5%), date (10%), session name (20%),
    ''' procedure selection (60%) and copy icon (5%). The widths sum to 5 + 10 + 20 + 60 + 5 = 100%.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control54(ByVal __ctrl As System.Web.UI.HtmlControls.HtmlTableCellCollection)

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl2 = Me.__BuildControl__control55
        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl3 = Me.__BuildControl__control58
        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl4 = Me.__BuildControl__control64
        __ctrl.Add(__ctrl4)

        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl5 = Me.__BuildControl__control66
        __ctrl.Add(__ctrl5)

        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl6 = Me.__BuildControl__control80
        __ctrl.Add(__ctrl6)

    End Sub

    ''' <summary>
    ''' One rptr_load row with class MedRow; the repeated ID tdRow is made unique per item by the
    ''' RepeaterItem naming container.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlTableRow

        Dim ctrl As New System.Web.UI.HtmlControls.HtmlTableRow

        ctrl.TemplateControl = Me


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableRow = ctrl

        __ctrl.Attributes("class") = "MedRow"

        __ctrl.ID = "tdRow"

        Me.__BuildControl__control54(__ctrl.Cells)

        Return ctrl

    End Function

    ''' <summary>
    ''' Item template of rptr_load: leading whitespace, the row, then a block of static markup from
    ''' the page's string resource directly after it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control52(ByVal __ctrl As System.Web.UI.Control)

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlTableRow
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl2 = Me.__BuildControl__control53
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15140, 927, True))

    End Sub

    ''' <summary>
    ''' Footer of rptr_load; it closes tbody and table, so both opening tags must be emitted before
    ''' the items.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control81(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </tbody> </table>" & vbCrLf & "                                        "))

    End Sub

    ''' <summary>
    ''' Builds rptr_load and stores it in the page field so page code can bind it; header, item and
    ''' footer come from control51, control52 and control81.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlrptr_load() As System.Web.UI.WebControls.Repeater

        Dim ctrl As System.Web.UI.WebControls.Repeater

        ctrl = New System.Web.UI.WebControls.Repeater
        Me.rptr_load = ctrl


        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control51))

        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control52))

        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control81))

        ctrl.ID = "rptr_load"

        Return ctrl

    End Function

    ''' <summary>
    ''' Copy All image, floated right and hidden by display: none until its style changes.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control83() As System.Web.UI.HtmlControls.HtmlImage

        Dim ctrl As New System.Web.UI.HtmlControls.HtmlImage

        ctrl.TemplateControl = Me

        ctrl.ID = "imgselectallip"

        ctrl.Src = "../img/copyall.png"


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlImage = ctrl

        __ctrl.Attributes("title") = "Copy All"

        __ctrl.Attributes("style") = "float: right; display: none;"

        Return ctrl

    End Function

    ''' <summary>
    ''' Template made of two static resource blocks with the Copy All image placed between them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control82(ByVal __ctrl As System.Web.UI.Control)

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlImage
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16067, 1398, True))

        __ctrl2 = Me.__BuildControl__control83
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17465, 759, True))

    End Sub

    ''' <summary>
    ''' Two static strings and one bound string, so the row number is wrapped in newline-indent on
    ''' both sides.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control88() As System.Web.UI.DataBoundLiteralControl

        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.SetStaticString(0, vbCrLf & "                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")

        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control88)

        Return ctrl

    End Function

    Public Sub __DataBind__control88(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so adding 1 numbers rows from one: the first item shows "1" and
        ' the third shows "3".
        __ctrl.SetDataBoundString(0, Global.System.Convert.ToString((Container.ItemIndex + 1), Global.System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    ''' <summary>
    ''' Cell whose only child is the row-number literal.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")


        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = Me.__BuildControl__control88

        Dim __parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(__ctrl)

        Return ctrl

    End Function

    ''' <summary>
    ''' Date text box shared with rptr_load through control59. readonly blocks typing, and the
    ''' placeholder shows only while the value is empty.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control90() As System.Web.UI.HtmlControls.HtmlInputText

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText = ctrl

        __ctrl.Attributes("type") = "text"

        __ctrl.Attributes("class") = "DateCss Mandatory "

        __ctrl.Attributes("readonly") = "readonly"

        __ctrl.Name = "txtphydate"

        __ctrl.ID = "txtphydate"

        __ctrl.Attributes("placeholder") = "dd/mm/yyyy"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control90)

        Return ctrl

    End Function

    Public Sub __DataBinding__control90(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same PDATE conversion and format as hdndate's handler, so the visible box and the hidden
        ' copy hold the same text. A DBNull PDATE fails in CDate.
        __ctrl.Value = Global.System.Convert.ToString( _
          CDate(Container.DataItem("PDATE")).ToString("dd/MM/yyyy", Global.System.Globalization.CultureInfo.InvariantCulture), _
          Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' A second hdndate builder; its value is filled by the handler __DataBinding__control91
    ''' registered below.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control91() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()


        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = ctrl

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdndate"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control91)

        __ctrl = ctrl

        Return __ctrl

    End Function

    ''' <summary>
    ''' Header of rptr_load, made only of static markup from the page's string resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control51(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13248, 1892, True))

    End Sub

    ''' <summary>
    ''' First cell of rptr_load's row, 5% wide, holding the two controls from control122 and
    ''' control123 and then whitespace.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        ctrl.Attributes("style") = "width: 5%;"

        Dim __parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(Me.__BuildControl__control122)

        __parser.AddParsedSubObject(Me.__BuildControl__control123)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Return ctrl

    End Function

    ' rptr_load's row-number and date cells hold the same fields as rptr_loadDet's (control122 to
    ' control129) and the same date box as rptr_ipload (control90), so those builders serve both.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlInputText
        ' Each call runs control90 again, which constructs a new text box. Every row therefore
        ' gets its own instance.
        Return Me.__BuildControl__control90()
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control60() As System.Web.UI.HtmlControls.HtmlInputHidden
        Return Me.__BuildControl__control126()
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlInputHidden
        Return Me.__BuildControl__control127()
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control62() As System.Web.UI.HtmlControls.HtmlInputHidden
        Return Me.__BuildControl__control128()
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlInputHidden
        Return Me.__BuildControl__control129()
    End Function

End Class
End Namespace
