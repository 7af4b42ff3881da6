<%@ Page Title="" Language="VB"   EnableEventValidation="false" ValidateRequest="false" AutoEventWireup="false" MasterPageFile="~/Master/home.master"
    Inherits="PharmacyStore_Indent_Preparation2"  EnableViewState="false" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
        <div id="DivEntry" runat="server" style="height: 100% !important;">
            <input type="button" id="BtnloadStockInOutLetOrStore" runat="server" value="load" style="display: none;" />
            <input type="hidden" id="hidReorderLevel" runat="server" value="true" />
            <input type="hidden" id="hidorderprepqty" runat="server" />
            <input type="hidden" id="txtslsfrom" runat="server" style="display: none" />
            <input type="hidden" id="txtslsfto" runat="server" style="display: none" />
            <input type="hidden" id="hidMedType" style="display: none" runat="server" value="Both" />
            <input type="hidden" id="hdnQtyDecimal" style="display: none" runat="server" />
            <input type="hidden" id="hidrateDecimal" style="display: none" runat="server" />
            <input type="hidden" id="hdnExcludeItems" style="display: none" runat="server" />
            <div id="IndentDataDiv" runat="server" style="clear: both; width: 100%; float: left; margin-bottom: 5px;"
                class="tb">
                <table style="width: 100%;">
                    <tr>
                        <td style="width: 9%; text-align: right;">
                            <b>From Date</b>
                        </td>
                        <td style="width: 10%; padding-left: 0.6%;">
                            <input type="text" onclick="javascript:NewCal('txtDate','ddmmyyyy')" style="width: 75px;"
                                id="txtDate" runat="server" onfocus="this.select()" />
                        </td>
                        <td style="width: 9%; text-align: right;">
                            <b>To Date</b>
                        </td>
                        <td style="width: 10%; padding-left: 0.6%;">
                            <input type="text" onclick="javascript:NewCal('txttoDate','ddmmyyyy')" style="width: 75px;"
                                id="txttoDate" runat="server" onfocus="this.select()" />
                        </td>
                        <td style="width: 8%; text-align: right;">
                            <b>Indent No</b>
                        </td>
                        <td style="width: 7%; padding-left: 0.6%;">
                            <input type="text" id="txtIndentNo" runat="server" style="width: 100px;" onfocus="this.select()" />
                        </td>
                        <td style="width: 10%; text-align: right;">
                            <b>Incr/Decr By</b>
                        </td>
                        <td style="width: 17%; padding-left: 0.6%;">
                            <asp:DropDownList name="CmbType" size="1" ID="CmbType" runat="server" CssClass="Mandatory" Style="width: 200px;">
                                <asp:ListItem Text="Select"></asp:ListItem>
                                <asp:ListItem Selected="True" Value="S" Text="Specific"></asp:ListItem>
                                <asp:ListItem Value="H" Text="Based on Sales"></asp:ListItem>
                            </asp:DropDownList>
                        </td>
                        <td style="width: 3%;">
                            <input type="button" value="Retrieve" class="NewButton" id="btnSearch" runat="server" style="margin-top: 0.02%;" />
                        </td>
                        <td style="width: 21%;">
                            <asp:UpdatePanel ID="UpdatePanel1" runat="server">
                                <ContentTemplate>
                                
                                   
                                </ContentTemplate>
                            </asp:UpdatePanel>
                        </td>
                    </tr>
                </table>
            </div>
            <div class="spacerdiv">
            </div>
            <asp:HiddenField ID="hdnMode" runat="server" />
            <div id="DivFunctionKeys" runat="server">
            </div>
            <div id="BillingGridDiv" runat="server" style="overflow: hidden; border: none;" class="">
                <div id="divItemSearch" runat="server">
                </div>
                <div id="div_medIssueList" runat="server" class="bedshift_popup_lft LGBorder LGShadow" style="box-sizing: border-box;
                                float: left; overflow: hidden; border: none; width: 100%;">
                    <asp:Repeater ID="RptAddItems" runat="server">
                        <HeaderTemplate>
                        </HeaderTemplate>
                        <ItemTemplate>
                        </ItemTemplate>
                        <FooterTemplate>
                                        <tr bgcolor="#f0efef" id="lstrow">
                                            <td style="width: 2%; text-align: right;" id="tdftslno">
                                                <input type="hidden" runat="server" />
                                            </td>
                                            <td style="display: none;" runat="server">
                                                <asp:HiddenField ID="HidStockId" runat="server" />
                                            </td>
                                            <td style="display: none;" runat="server">
                                                <asp:HiddenField ID="hdnIdFooter" runat="server" />
                                            </td>
                                            <td style="width: 5%;" runat="server">
                                                <input type="text" id="txtDrugCode" class="input_allocate4" style="width: 90%; border: none;
                                                    background-color: transparent;" autofill="off" readonly="readonly" />
                                            </td>
                                            <td style="width: 10%;" runat="server">
                                                <input type="text" id="txtDrugName" readonly="readonly" class="input_allocate4" style="width: 95%;
                                                    border: none; background-color: transparent;" autofill="off" />
                                            </td>
                                            <td style="width: 3%" runat="server">
                                                <input type="text" id="txtQty" autofill="off" style="border: none; background-color: transparent;"
                                                    class="input_allocate4" />
                                            </td>
                                            <td style="width: 4%" runat="server">
                                                <input type="text" id="txtRequire" autofill="off" onkeydown="return Number(event)"
                                                    style="border: none; background-color: transparent;" class="input_allocate4" />
                                            </td>
                                            <td style="width: 1%; display: none" runat="server">
                                                <input type="hidden" id="hidStockId" autofill="off" style="border: none; background-color: transparent;"
                                                    class="input_allocate4" />
                                            </td>
                                            <td style="width: 1%; display: none" runat="server">
                                                <input type="hidden" id="hidLineNo" autofill="off" style="border: none; background-color: transparent;"
                                                    class="input_allocate4" />
                                            </td>
                                            <td style="width: 1%; display: none" runat="server">
                                                <input type="hidden" id="hidItemCode" autofill="off" style="border: none; background-color: transparent;"
                                                    class="input_allocate4" />
                                                <input type="hidden" id="hidIndenterId" autofill="off" style="border: none; background-color: transparent;"
                                                    class="input_allocate4" />
                                                <input type="hidden" id="hidIndentNo" autofill="off" style="border: none; background-color: transparent;"
                                                    class="input_allocate4" />
                                            </td>
                                            <td style="text-align: center" runat="server">
                                                    <input type="text" id="txtrmks" runat="server" autofill="off" style="border: none;
                                                        background-color: transparent;" readonly="readonly" class="input_allocate4" />
                                            </td>
                                            <td style="display: none;" id="tddunit" runat="server">
                                                <input type="text" id="txtUnit" runat="server" autofill="off" style="border: none;
                                                    background-color: transparent;" readonly="readonly" class="input_allocate4" />
                                            </td>
                                            <td class='' style="text-align: center;">
                                                <input type="hidden" id="hidFootItemSlno" runat="server" />
                                                <asp:ImageButton ID="imgAdd" runat="server" ImageUrl="../Img/OK.png" Style="padding: 1px"
                                                    CommandName="AddRow" CssClass="NewButton" ToolTip="Add Item" />
                                                <input type="hidden" id="HidSaved" runat="server" />
                                                <input type="hidden" id="hidRemoved" runat="server" />
                                            </td>
                                            <td class='' style="text-align: center;">
                                                <asp:ImageButton ID="ImageButton4" runat="server" ImageUrl="../Img/Clear.png" Style="padding: 1px"
                                                    CommandName="ClearTxt" CssClass="NewButton" ToolTip="Clear" />
                                            </td>
                                        </tr>
                                        </tbody> </table>
                                    </FooterTemplate>
                    </asp:Repeater>
                </div>
                <div class="Clear">
                </div>
            </div>
            <div class="Clear">
            </div>
        </div>
        

</asp:Content>
