<%@ Page Title="" Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" CodeFile="physiotherapy.aspx.vb" Inherits="EMR_Physiotherapy" EnableEventValidation="false" %>
<%@ Import Namespace="System.Web.Optimization" %>
<%@ Import Namespace="System.Web.Script.Serialization" %>

<asp:Content ContentPlaceHolderID="HeadPlaceHolder" ID="headcntphysio" runat="server">
    <%: Styles.Render("~/bundles/cssEmrPhysiotherapy")%>
    <%: Scripts.Render("~/bundles/jsEmrPhysiotherapy")%>
    <%: Scripts.Render("~/bundles/HISJsNursingHomepage")%>
    <script type="text/javascript">
        var statusFilter = [{ "ID": 'T', "Name": 'Treated' }, { "ID": 'D', "Name": 'Discontinued' }, { "ID": 'I', "Name": 'Investigation' }]
        localStorage.setItem("statusFilter", "");
    </script>
</asp:Content>

<asp:Content ID="Content3" ContentPlaceHolderID="ContentPlaceHolder" runat="Server">

    <div id="divFunctions" style="margin-left: 10px;">
        <div class="row">
            <div class='row'>
                <div class='col-md-3'>
                    <div class='item form-group'>
                        <label for='CatheterisationField12' class='control-label col-md-4 col-sm-4 col-xs-12  LabelCss'>
                            <strong>From Date</strong></label>
                        <div class='col-md-8 col-sm-8 col-xs-12'>
                            <asp:TextBox ID="txtFromDate" runat="server" class="DateCss form-control" placeholder="DD/MM/YYYY" autocomplete="off"></asp:TextBox>
                        </div>
                    </div>
                </div>
                <div class='col-md-3'>
                    <div class='item form-group'>
                        <label for='CatheterisationField12' class='control-label col-md-4 col-sm-4 col-xs-12  LabelCss'>
                            <strong>To Date</strong></label>
                        <div class='col-md-8 col-sm-8 col-xs-12'>
                            <asp:TextBox ID="txtToDate" runat="server" class="DateCss form-control" placeholder="DD/MM/YYYY" autocomplete="off"></asp:TextBox>
                        </div>
                    </div>
                </div>
                <div class='col-md-3'>
                    <div class='item form-group'>
                        <label for='CatheterisationField12' class='control-label col-md-4 col-sm-4 col-xs-12  LabelCss'>
                            <strong>Status</strong></label>
                        <div class='col-md-8 col-sm-8 col-xs-12'>
                            <asp:DropDownList ID="ddlStatus" runat="server" class="form-control"></asp:DropDownList>
                        </div>
                    </div>
                </div>
            </div>
            <div class="col-md-12 col-sm-12 col-xs-12">

                <div class="col-md-5">
                    <div class="myTabInverse">
                        <ul class="nav nav-tabs" role="tablist">
                            <li role="presentation" class="active PhyTab" onclick="LoadPhysiotherapy()">
                                <a href="#home" id="Physiosaved" role="tab" data-toggle="tab">Untreated </a>
                            </li>
                            <li role="presentation" class="PhyTab" onclick="LoadPhysiotherapy()">
                                <a href="#profile" id="Physioentered" role="tab" data-toggle="tab">Treated </a>
                            </li>
                        </ul>
                        <div class="clearfix"></div>
                        <div class="vScrollProcedure" style="height: 600px !important;">
                            <asp:Repeater ID="rptPhysioData" runat="server">
                                <HeaderTemplate>
                                    <table class='table table-striped' id="tbPhysioData">
                                        <thead>
                                            <tr>
                                                <td class="PhysioDataSmall theadscroll thscrollsmall">Code</td>
                                                <td class="PhysioDataLarge theadscroll thscrollsmall">Treatment</td>
                                                <td></td>
                                            </tr>
                                        </thead>
                                        <tbody>
                                </HeaderTemplate>
                                <ItemTemplate>
                                    <tr id="trPhysioview" class="PhysiodatafontClass   <%# If(DataBinder.Eval(Container.DataItem, "PHY_RESULTSTATUS").ToString()="Y" OrElse DataBinder.Eval(Container.DataItem, "PHY_STOPDATE").ToString()<>"", "trdimmed", "") %>">
                                        <td class="PhysioView">
                                            <%#DataBinder.Eval(Container.DataItem, "TREATMENT")%>
                                            <input type="hidden" id="hdnStartDate" runat="server" value='<%#CDate(Container.DataItem("PHY_STARTDATE")).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)%>' />
                                            <input type="hidden" id="hdnEndDate" runat="server" value='<%#CDate(Container.DataItem("PHY_ENDDATE")).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)%>' />
                                            <input type="hidden" id="hdnDocName" runat="server" value='<%#Container.DataItem("DOC_NAME").ToString()%>' />
                                            <input type="hidden" id="hdnresultEntered" runat="server" value='<%#Container.DataItem("RESULTENTERED").ToString()%>' />
                                            <input type="hidden" id="hdnTreatment" runat="server" value='<%#Container.DataItem("TREATMENT").ToString()%>' />
                                        </td>
                                        <td class="PhysioView">
                                            <%#CDate(Container.DataItem("PHY_STARTDATE")).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)%>
                                        </td>
                                        <td class="PhysioView">
                                            <%#CDate(Container.DataItem("PHY_ENDDATE")).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)%>
                                        </td>
                                        <td class="PhysioView">
                                            <%#Container.DataItem("DOC_NAME").ToString()%>
                                            <input type="hidden" id="hdnPhyCode" runat="server" value='<%#Container.DataItem("PHYSIOCODE").ToString()%>' />
                                        </td>
                                        <td class="PhysioView" title='<%#Container.DataItem("TREATMENT").ToString()%>'>
                                            <span class="spnPatientName" style="white-space: nowrap; max-width: 400px;">
                                                <%#Container.DataItem("TREATMENT").ToString()%>
                                            </span>
                                        </td>
                                        <td>
                                            <img class="PhysioDelete" data-physiocode='<%#Container.DataItem("PHYSIOCODE").ToString()%>'
                                                id='imgDelete' src='../Img/Clear.png' alt='Delete' title='Delete' <%# IIf(Val(Container.DataItem("RESULTENTERED").ToString()) = 0, "", "style='display:none;'")%>>
                                            <img class="PhysioView" id='ImgEntered' src='../img/ConfirmGreen.png' alt='Entered'
                                                title='Result Entered' <%# IIf(Val(Container.DataItem("RESULTENTERED").ToString()) > 0, "", "style='display:none;'")%>>
                                        </td>
                                    </tr>
                                </ItemTemplate>
                                <FooterTemplate>
                                    </tbody> </table>
                                </FooterTemplate>
                            </asp:Repeater>
                            <div class="clearfix"></div>
                        </div>
                    </div>
                </div>

                <div class="col-md-7" style="padding-left: 0px;">
                    <div class="SysatroTabsHome AdministratorTabs">
                        <div>
                            <ul class="nav nav-tabs" role="tablist">
                                <li role="presentation" class="active" id="divtabvitals"><a href="#tabvitals" role="tab" data-toggle="tab">Treatment</a></li>
                            </ul>
                            <div class="tab-content CommonTabDiv">
                                <div role="tabpanel" class="tab-pane active vScrollScreening" style="height: 600px !important;" id="tabvitals">
                                    <div class="col-md-12">
                                        <div class='row'>
                                            <div class='col-md-4'>
                                                <div class='item form-group'>
                                                    <asp:TextBox ID="txtSearchtreatment" runat="server" class="form-control" placeholder="Search Treatment" autocomplete="off"></asp:TextBox>
                                                </div>
                                            </div>
                                        </div>
                                        <div class="col-md-12" style="padding-top:10px; padding-left: 10px; padding-right: 10px">
                                            <table class='table table-condensed table-striped table-bordered theadfix_wrapper' id="tblPhysiotherapy">
                                                <thead>
                                                    <tr style="background: #fff">
                                                        <th class='GridViewHeaderStyle theadscroll' style='width: 20%;'>Start Date
                                                        </th>
                                                        <th class='GridViewHeaderStyle theadscroll' style='width: 20%;'>End Date
                                                        </th>
                                                        <th class='GridViewHeaderStyle theadscroll'>Physician</th>
                                                    </tr>
                                                </thead>
                                                <tbody></tbody>
                                            </table>
                                        </div>
                                        <asp:Repeater ID="rptPhysiosourcedetails" runat="server">
                                            <HeaderTemplate>
                                                <table class="table table-condensed table-bordered table-striped table-nonfluid dataTable sourcedatatbl_physio"
                                                    cellspacing="0" style="width: 100%" id="TBL_PhysioSource">
                                                    <thead>
                                                        <tr style="background-color: #ffffff;">
                                                            <th class="GridViewHeaderStyle" style="width: 7%;">S.No</th>
                                                            <th class="GridViewHeaderStyle" style="width: 16%;">Start Date</th>
                                                            <th class="GridViewHeaderStyle theadscroll">Treatment Details</th>
                                                            <th class="GridViewHeaderStyle" style="width: 16%;">End Date</th>
                                                            <th class="GridViewHeaderStyle" style="width: 16%;">Physician</th>
                                                        </tr>
                                                    </thead>
                                                    <tbody>
                                            </HeaderTemplate>
                                            <ItemTemplate>
                                                <tr runat="server" data-treatment='<%#DataBinder.Eval(Container.DataItem, "PHYSIOCODE").ToString()%>'
                                                    data-encodeid='<%#DataBinder.Eval(Container.DataItem, "PHY_ENCODEID").ToString()%>'
                                                    data-shift='<%#DataBinder.Eval(Container.DataItem, "DSHIFT_CODE")%>'
                                                    data-sno='<%#Container.ItemIndex+1%>' class='PhysiotherapySourceData'>
                                                    <td style="width: 5%;">
                                                        <%#Container.ItemIndex+1%>
                                                        <input type="hidden" id="hdnSlno" runat="server" value="<%#Container.ItemIndex+1%>" />
                                                    </td>
                                                    <td>
                                                        <input type="text" id="txtphydate" name="txtphydate" class="DateCss Mandatory " readonly="readonly" runat="server"
                                                            disabled='<%# IIf(Container.DataItem("PHY_RESULTSTATUS").ToString() = "Y" Or Container.DataItem("PHY_STOPDATE").ToString() <> "", "true", "false") %>'
                                                            value='<%#CDate(Container.DataItem("PDATE")).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)%>'
                                                            placeholder="dd/mm/yyyy" />
                                                    
                                                        <input type="hidden" id="hdnPhyStatus" runat="server" value='<%#Container.DataItem("PHY_RESULTSTATUS").ToString()%>' />
                                                        <input type="hidden" id="hdnPhyStopDate" runat="server" value='<%#Container.DataItem("PHY_STOPDATE").ToString()%>' />
                                                        <input type="hidden" id="hdnStartDate" runat="server" value='<%#Container.DataItem("StartDate").ToString()%>' />
                                                        <input type="hidden" id="hdnEnddate" runat="server" value='<%#Container.DataItem("EndDate").ToString()%>' />
                                                    </td>
                                                    <td>
                                                        <%#DataBinder.Eval(Container.DataItem, "TREATMENT").ToString()%>
                                                    </td>
                                                    <td>
                                                        <input type="text" id="hdnEndDate" value="<%#DirectCast(DataBinder.Eval(Container.DataItem, "PHY_ENDDATE"), DateTime).ToString("dd/MM/yyyy",Globalization.CultureInfo.InvariantCulture)%>" />
                                                        <input type="hidden" id="hdnDocName" value="<%#DataBinder.Eval(Container.DataItem, "DOC_NAME").ToString()%>" />
                                                        <input type="hidden" id="hdnresultEntered" value="<%#DataBinder.Eval(Container.DataItem, "RESULTENTERED").ToString()%>" />
                                                        <input type="hidden" id="hdnTreatment" value="<%#DataBinder.Eval(Container.DataItem, "TREATMENT").ToString()%>" />
                                                    </td>
                                                    <td>
                                                        <%#DataBinder.Eval(Container.DataItem, "DOC_NAME").ToString()%>
                                                    </td>
                                                </tr>
                                            </ItemTemplate>
                                            <FooterTemplate>
                                                </tbody>
                                            </table>
                                            </FooterTemplate>
                                        </asp:Repeater>
                                    </div>

                                    <div class="col-md-12" style="padding-left: 10px; padding-right: 10px">
                                        <table class='table table-condensed table-striped table-bordered theadfix_wrapper'
                                        cellpadding="0" cellspacing="0" border="0" id="tbPhysiostatus">
                                        <tr class="GridViewHeaderStyle">
                                            <th colspan="2">Status</th>
                                        </tr>
                                        <tr>
                                            <td style="width: 100px;">Discontinued</td>
                                            <td>
                                                <input type="checkbox" id="chkDiscontinued" />
                                            </td>
                                        </tr>
                                        <tr>
                                            <td style="width: 100px;">Stop Date</td>
                                            <td>
                                                <input type="text" id="txtstopdate" class="DateCss form-control" />
                                            </td>
                                        </tr>
                                    </table>
                                    </div>
                                    <table class="wrdrestable">
                                    <tr>
                                         <td style="padding-left:9px;">
                                             <asp:Button ID="btnSavetreatment" runat="server" Text="Save" CssClass="btn btn-primary" OnClientClick="SaveProcedure();return false;" />
                                             <asp:Button ID="Button1" runat="server" Text="Cancel" CssClass="btn btn-primary" OnClientClick="Cancel();return false;" />
                                             <asp:HiddenField ID="hdnTreatmentCode" runat="server" />
                                             <asp:HiddenField ID="hdnApprovalNumber" runat="server" />
                                         </td>
                                     </tr>
                                    </table>                                    
                                    
                                </div>
                                <div role="tabpanel" class="tab-pane vScrollScreening" style="height: 600px !important; width: 100%" id="tabinstructions">
                                    <div class="col-md-4">
                                        <asp:Label ID="lblNoteInstruction" runat="server" Text="Instruction" CssClass="spnpatientinfo" Font-Bold="true"></asp:Label>
                                        <div class="row">
                                            <asp:TextBox ID="txtInstructions" runat="server" TextMode="MultiLine" CssClass="form-control" MaxLength="500" Height="120px" Width="100%" autocomplete="off"></asp:TextBox>

                                        </div>
                                        <asp:HiddenField ID="hdnInstructionNoteNo" runat="server" />
                                        <asp:Button ID="btnSaveInstruction" runat="server" Text="Save" OnClientClick="PhysiotherapyDoctorSaveInstruction(); return false;" CssClass="btn btn-primary Clswidth25Pct" />
                                        <asp:Button ID="btnClearInstructions" runat="server" Text="Clear" OnClientClick="ClearInstructions(); return false;" CssClass="btn btn-primary Clswidth25Pct" />

                                        <div class="vScrollProcedure">
                                            <asp:Repeater ID="rptPhysioInstruction" runat="server">
                                                <HeaderTemplate>
                                                    <table class="table table-condensed table-striped table-bordered table-nonfluid dataTable smalldatatbl"
                                                        cellspacing="0" style="width: 100%;" id="tbRedrValid">
                                                </HeaderTemplate>
                                                <ItemTemplate>
                                                    <tr class="SmallDataTblTR"
                                                        data-auditid='<%#DataBinder.Eval(Container.DataItem, "NURNOA_SerialID").ToString()%>'
                                                        data-onedayauditid='<%#DataBinder.Eval(Container.DataItem, "NURNOA_One_Day_Audit_Srl_No").ToString()%>' data-encid='<%#DataBinder.Eval(Container.DataItem, "NURNOA_Enc_ID").ToString()%>'>
                                                        <td style="display: none;" id="tdtxtInstructions">
                                                            <%#DataBinder.Eval(Container.DataItem, "NURNOA_Instruction").ToString()%></td>
                                                        <td>
                                                            <%#DirectCast(DataBinder.Eval(Container.DataItem, "NURNOA_Created_Date"), DateTime).ToString("dd/MM/yyyy hh:mm tt")%> 
                                         <%#DataBinder.Eval(Container.DataItem, "NURNOA_Instruction").ToString()%> <i class="SeeMore">...see more</i>
                                                        </td>
                                                    </tr>
                                                </ItemTemplate>
                                                <FooterTemplate>
                                                    </table>
                                    </FooterTemplate>
                                            </asp:Repeater>
                                        </div>
                                    </div>
                                </div>
                            </div>

                        </div>
                    </div>
                </div>
                <div class='modal fade' id="divShowInstructionForReview" role="dialog">
                    <div class='modal-dialog modal-lg'>
                        <div class='modal-content'>
                            <div class='modal-header PhyInstStyle'>
                                <button type='button' class='close' data-dismiss='modal'>&times;</button>
                                <h4 class='modal-title'><strong>Instruction Details</strong></h4>
                            </div>
                            <div class='modal-body'>
                                <div class='row'>
                                    <div class='col-md-12'>
                                        <asp:TextBox ID="txtInstructionsReview" runat="server" TextMode="MultiLine" CssClass="form-control" MaxLength="500" Height="320px" autocomplete="off"></asp:TextBox>
                                        <br />
                                        <br />
                                        <asp:Button ID="btnEditInstruction" runat="server" Text="Edit" CssClass="btn btn-primary" OnClientClick="EditInstruction(); return false;" />
                                    </div>
                                </div>
                                <asp:HiddenField ID="hdnEditInstructions" runat="server" />
                            </div>
                            <div class='modal-footer'>
                                <button type='button' class='btn btn-danger BtnCancelView' data-dismiss='modal'><span class='glyphicon glyphicon-remove-circle'></span>Close</button>
                                <button type='button' class='mydb-btn2 BtnCancel' data-dismiss='modal'><u>C</u>ancel</button>
                            </div>
                        </div>
                    </div>
                </div>
            </div>
    </div>
    </div>

    <script type="text/javascript">
        var currentdate = '<%= vCurrdate %>'
    </script>
    <%: Scripts.Render("~/bundles/jsEmrVitalChart")%>
</asp:Content>
