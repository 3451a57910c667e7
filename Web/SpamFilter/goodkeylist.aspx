<%@ Page Title="Learning List" Language="vb" MasterPageFile="~/MasterPage.master"
    AutoEventWireup="false" Inherits="SpamFilter_LearningList" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <div class="content">
        <fieldset style="padding-top: 0; padding-left: 2px; border-left: none; padding-right: 2px;
            border-bottom: none; border-top: none; border-right: none">
            <legend></legend>
            <div class="contentin">
<table width="99%">
    <tr>
        <td colspan="3"  style="height: 15px">
            <asp:GridView ID="GVGood" runat="server" BorderWidth="0" BorderColor="White" BorderStyle="None"
                CellPadding="2" Width="99%" PageSize="15" AllowPaging=true  AllowSorting="true">
                <RowStyle Cssclass="row1" HorizontalAlign="Center" />
                    <Columns>
                        <asp:templatefield>
                            <itemtemplate>
                                <asp:CheckBox ID="Check" runat="server"/>
                            </itemtemplate>
                        </asp:templatefield>
                        </Columns>
                <HeaderStyle cssclass="grid-header" horizontalalign="Center" />
                <PagerStyle Font-Size="Small"  /> 

                <emptydatatemplate>
                        <asp:Label id="Label10" runat="server" Text="Label">Sie haben keine Mails von denen Sie lernen könnten.</asp:Label> 
                </emptydatatemplate>
            </asp:GridView> 
</td>
    </tr>
    <tr>
        <td style="height: 15px">
            &nbsp;</td>
        <td >
            <asp:Button ID="Button1" runat="server" Text="OK" Width="56px" />
                    <asp:Button ID="Button2" runat="server" Text="Abbruch" />
                    <asp:Label ID="lblNumber" runat="server" 
                ForeColor="RoyalBlue"></asp:Label>
        </td>
    </tr>
    <tr>
        <td  colspan="3" style="height: 15px">
            <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label>
        </td>
    </tr>
</table>
</div>
      </fieldset>
    </div>
</asp:Content>
<asp:Content ID="Content2" runat="server" ContentPlaceHolderID="ContentPlaceHolder2">
    &nbsp;
    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2"
              Orientation="Horizontal" StaticEnableDefaultPopOutImage="False" style="z-index: 100;
        left: 216px; position: absolute; top: 40px">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem NavigateUrl="~/SpamFilter/goodkeylist.aspx" Selected="True" Text="Good Keylist"
                          Value="Good Keylist" ></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/badkeylist.aspx" Text="Bad Keylist" Value="Bad Keylist">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/vergleich.aspx" Text="Vergleich" Value="Vergleich">
            </asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
