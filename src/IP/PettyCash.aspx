<%@ Page Language="VB" AutoEventWireup="false" CodeFile="PettyCash.aspx.vb" Inherits="IP_PettyCash" %>
<html>
<head>
<link href="../css/MasterRenralor.css" rel="stylesheet" type="text/css" />
    <script src="../js/jquery-latest.js" type="text/javascript"></script>
    <script src="../js/MasterRenralor.js" type="text/javascript"></script>

    <script src='../js/jquery-ui.min.js'></script>
    <link href="../css/jquery-ui.css" rel="stylesheet" />
    <script src="../js/PettyCash.js?v=4" type="text/javascript"></script>
    <script type="text/javascript">
        var HoCode = '<%= Session("HoCode") %>';
    </script>
</head>
<body>
    <form id="form1" runat="server">
    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
    <asp:UpdateProgress ID="divLoadMessage" runat="server">
        <ProgressTemplate>
            <div class="divNormalMessage">
                Processing.. Please Wait...</div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <div id="divMessage" class="divNormalMessage" style="display: none">
    </div>
    <asp:UpdatePanel ID="UpdatePanel1" runat="server">
        <ContentTemplate>
            <input type="hidden" id="hidOpnKey" runat="server" />
            <input type="hidden" id="hidMode" runat="server" />
            <input type="hidden" id="hidUscode" runat="server" />
            <div class="AppBody">
                <table style="width: 100%;">
                <tr align="center">
                                                <td style=" color: Red; font-size: 20px;">
                                                    Petty Cash Entry
                                                        
                                                </td>
                                                <td style="width:50%; color: Red; font-size: 20px;">
                                                    <label id="lblpettycashno" runat="server" style="margin-left: 4%;">
                                                        345325</label>
                                                    <input type="hidden" id="hdnslno" runat="server" />
                                                    <input type="hidden" id="hdncancel" runat="server" />
                                                    <input type="hidden" id="hdnpcbefore" runat="server" />
                                                    <input type="hidden" id="hdnedit" runat="server" />
                                                </td>
                                                <td align="center">
                                                    Date
                                                    <label id="lbldate" runat="server" style="margin-left: 4%;">
                                                        18/11/20104</label>
                                                    <input type="hidden" id="hidReason" runat="server" />
                                                    <input type="hidden" id="hdnauthcode" runat="server" />
                                                </td>
                                                <td align="right">
                                                    <label id="lblCancel" runat="server" visible="false" style="color: Red; font-size: 16px;">
                                            </label>
                                                </td>
                                                </tr>
                    <tr>
                        <td align="right">
                            <table style="width: 50%">
                                <tr>
                                    <td style="width: 20%">
                                        Reason
                                    </td>
                                    <td style="width: 2%">
                                        :
                                    </td>
                                    <td style="width: 400px">
                                        <asp:DropDownList TabIndex="1" ID="DdlType" runat="server" class="AppSearchText Mandatory"
                                            Width="80%">
                                            <asp:ListItem Value="0">Receipt</asp:ListItem>
                                            <asp:ListItem Value="1">Payment</asp:ListItem>
                                        </asp:DropDownList>
                                    </td>
                                </tr>
                                <tr>
                                    <td>
                                        Person/Doc
                                    </td>
                                    <td>
                                        :
                                    </td>
                                    <td>
                                        <input type="text" id="txtdoctor" runat="server" value="" class="AppSearchText" style="width: 95%;
                                                                    font-size: 12px; text-align: left;" autofill="off" tabindex="2"/>
                                                                <input type="hidden" id="hdnDocode" runat="server" />
                                    </td>
                                </tr>
                                <tr>
                                    <td>
                                        Amount
                                    </td>
                                    <td>
                                        :
                                    </td>
                                    <td>
                                        <input type="text" id="txtAmount" runat="server" value="0.00" tabindex="3" 
                                            class="AppSearchText Mandatory" onkeypress="return numDotOnly(event);" style="width: 78%; font-size: 16px; text-align: right;" autofill="off"/>
                                       
                                    </td>
                                </tr>
                                <tr>
                                    <td>
                                        Description
                                    </td>
                                    <td>
                                        :
                                    </td>
                                    <td>
                                        <input type="text" id="txtDescription" runat="server" value="" 
                                            maxlength="40" class="AppSearchText Mandatory" style="width: 95%; font-size: 12px; text-align: left;" autofill="off" tabindex="4"/>
                                                                <input type="hidden" id="hidDescription" runat="server" />
                                    </td>
                                </tr>
                            </table>
                        </td>                        
                    </tr>
                </table>
                <input type="hidden" id="hdnChanged" runat="server" />
                
                <button id="btnClose" class="NewButton" accesskey="O" tabindex="6" style="width: 100px;
                    height: 30px; margin-left: 1%;float:right;">
                    Close [Alt+O]</button>
                   <button id="btnClear" runat="server" class="NewButton" accesskey="C" tabindex="5" style="width: 100px;
                    height: 30px; margin-left: 1%;float:right;">
                    Clear [Alt+C]</button>

                <button id="btDelete" runat="server" class="NewButton" accesskey="L" tabindex="9" style="width: 100px; height: 30px; margin-left: 1%; float:right;">
                    Delete [Alt+L]</button>
                <button id="btnSearch" class="NewButton" accesskey="r" tabindex="9" style="width: 100px;
                    height: 30px; margin-left: 1%;float:right;">
                    Search [Alt+R]</button>
                <button id="btnPrint" runat="server" class="NewButton" accesskey="p" tabindex="7" style="width: 100px; height: 30px; margin-left: 1%;float:right;">
                    Print [Alt+P]</button>
                <button id="btSave" runat="server" class="NewButton" tabindex="5" style="width: 100px;
                    height: 30px; margin-left: 1%;float:right;">
                    Save [Alt+S]</button>
                  
                <input id="btnadvsav" runat="server" type="button" value="button" style="display: none;float:right;" />
                <input id="btnClr" runat="server" type="button" value="button" style="display: none;float:right;" />
            </div>
            <div class="AppFormRight">
                <table style="width: 95%; border: 1px solid #DADADA; margin-top: 10%;">
                    <tr>
                        <td>
                            <b>Remarks</b>
                            <asp:TextBox ID="txtreason" CssClass="Mandatory" runat="server" 
                                Style="width: 85%;" MaxLength="200"></asp:TextBox>
                        </td>
                    </tr>
                </table>
            </div>
        </ContentTemplate>
        <Triggers>
            <asp:AsyncPostBackTrigger ControlID="btnadvsav" EventName="ServerClick" />
            <asp:AsyncPostBackTrigger ControlID="btnClr" EventName="ServerClick" />
        </Triggers>
    </asp:UpdatePanel>
    </form>
</body>
</html>
