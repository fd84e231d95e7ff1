<%@ Control Language="C#" AutoEventWireup="false" Inherits="Market_Survey_Tool_2011.Survey_FrontEndUserControl" %>
<%@ Register Assembly="Telerik.Web.UI" Namespace="Telerik.Web.UI" TagPrefix="telerik" %>
<telerik:RadAjaxLoadingPanel ID="RadAjaxLoadingPanel1" runat="server" />
<telerik:RadMenu ID="db_navigation" runat="server">
    <Items>
        <telerik:RadMenuItem Text="General Market" Value="generalmarket" />
        <telerik:RadMenuItem Text="Markets" Value="markets" />
        <telerik:RadMenuItem Text="Competitor/Customer" Value="competitorcustomer" />
    </Items>
</telerik:RadMenu>
<asp:Label ID="market_currency" runat="server" />
<telerik:RadComboBox ID="versions" runat="server" />
<asp:Panel ID="panel1" runat="server">
    <telerik:RadTabStrip ID="sheet_navigation" runat="server" />
    <telerik:RadMultiPage ID="page_gm" runat="server">
        <telerik:RadPageView ID="RadPageView1" runat="server">
            <telerik:RadSplitter ID="SplitterContainer" runat="server">
                <telerik:RadPane ID="LeftPane" runat="server">
                    <telerik:RadPanelBar ID="topic_navigation_gm" runat="server" />
                </telerik:RadPane>
                <telerik:RadSplitBar ID="Splitter" runat="server" />
                <telerik:RadPane ID="RightPane" runat="server">
                    <asp:Panel ID="panel_gm" runat="server">
                        <h2><asp:Label ID="gm_topicheadline" runat="server" /></h2>
                        <p><asp:Label ID="gm_topicdescription" runat="server" /></p>
                        <h3><asp:Label ID="gm_questionheadline" runat="server" /></h3>
                        <p><asp:Label ID="gm_questiondescription" runat="server" /></p>
                        <p>
                            <asp:Label ID="gm_year1" runat="server" />
                            <asp:Label ID="gm_year1_datafilled" runat="server" style="display:none" />
                            <asp:PlaceHolder ID="ph_gm_year1" runat="server" />
                        </p>
                        <p>
                            <asp:Label ID="gm_year2" runat="server" />
                            <asp:Label ID="gm_year2_datafilled" runat="server" style="display:none" />
                            <asp:PlaceHolder ID="ph_gm_year2" runat="server" />
                        </p>
                        <p>
                            <asp:Label ID="gm_comment" runat="server" Text="Comment" />
                            <telerik:RadTextBox ID="gm_txt_comment" runat="server" TextMode="MultiLine" />
                        </p>
                        <telerik:RadButton ID="gm_save" runat="server" Text="Save" />
                    </asp:Panel>
                </telerik:RadPane>
            </telerik:RadSplitter>
        </telerik:RadPageView>
    </telerik:RadMultiPage>
    <telerik:RadMultiPage ID="page_market" runat="server">
        <telerik:RadPageView ID="RadPageView3" runat="server">
            <telerik:RadSplitter ID="RadSplitter1" runat="server">
                <telerik:RadPane ID="RadPane1" runat="server">
                    <telerik:RadPanelBar ID="topic_navigation_market" runat="server" />
                </telerik:RadPane>
                <telerik:RadSplitBar ID="RadSplitBar1" runat="server" />
                <telerik:RadPane ID="RadPane2" runat="server">
                    <asp:Panel ID="panel_market" runat="server">
                        <h2><asp:Label ID="market_topicheadline" runat="server" /></h2>
                        <p><asp:Label ID="market_topicdescription" runat="server" /></p>
                        <h3><asp:Label ID="market_questionheadline" runat="server" /></h3>
                        <p><asp:Label ID="market_questiondescription" runat="server" /></p>
                        <table>
                            <tr><th></th><th>Value</th><th>Unit</th><th>Market share value</th><th>Market share units</th><th>Average unit price</th><th>Annual growth rate</th></tr>
                            <tr>
                                <td><asp:Label ID="market_year1" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year1_value" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year1_unit" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year1_msv" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year1_msu" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year1_aup" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year1_agr" runat="server" /></td>
                            </tr>
                            <tr>
                                <td><asp:Label ID="market_year2" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year2_value" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year2_unit" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year2_msv" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year2_msu" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year2_aup" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year2_agr" runat="server" /></td>
                            </tr>
                            <tr>
                                <td><asp:Label ID="market_year3" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year3_value" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year3_unit" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year3_msv" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year3_msu" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year3_aup" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year3_agr" runat="server" /></td>
                            </tr>
                            <tr>
                                <td><asp:Label ID="market_year4" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year4_value" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year4_unit" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year4_msv" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year4_msu" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year4_aup" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year4_agr" runat="server" /></td>
                            </tr>
                            <tr>
                                <td><asp:Label ID="market_year5" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year5_value" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year5_unit" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year5_msv" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year5_msu" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year5_aup" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year5_agr" runat="server" /></td>
                            </tr>
                            <tr>
                                <td><asp:Label ID="market_year6" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year6_value" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year6_unit" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year6_msv" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year6_msu" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year6_aup" runat="server" /></td>
                                <td><telerik:RadTextBox ID="market_txt_year6_agr" runat="server" /></td>
                            </tr>
                        </table>
                        <telerik:RadButton ID="market_save" runat="server" Text="Save" />
                    </asp:Panel>
                </telerik:RadPane>
            </telerik:RadSplitter>
        </telerik:RadPageView>
    </telerik:RadMultiPage>
    <telerik:RadMultiPage ID="page_cc" runat="server">
        <telerik:RadPageView ID="RadPageView5" runat="server">
            <telerik:RadSplitter ID="RadSplitter2" runat="server">
                <telerik:RadPane ID="RadPane3" runat="server">
                    <telerik:RadPanelBar ID="topic_navigation_cc" runat="server" />
                </telerik:RadPane>
                <telerik:RadSplitBar ID="RadSplitBar2" runat="server" />
                <telerik:RadPane ID="RadPane4" runat="server">
                    <asp:Panel ID="panel_cc" runat="server">
                        <h2><asp:Label ID="cc_topicheadline" runat="server" /></h2>
                        <p><asp:Label ID="cc_topichelp" runat="server" /></p>
                        <table>
                            <tr>
                                <th>Customer</th>
                                <th><asp:Label ID="customer_year_value" runat="server" Text="Value" /></th>
                                <th><asp:Label ID="customer_year_units" runat="server" Text="Units" /></th>
                                <th>Competitor</th>
                                <th><asp:Label ID="competitor_year_value" runat="server" Text="Value" /></th>
                                <th><asp:Label ID="competitor_year_units" runat="server" Text="Units" /></th>
                            </tr>
                            <tr>
                                <td><telerik:RadComboBox ID="cc_customer" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox1" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox2" runat="server" /></td>
                                <td><telerik:RadComboBox ID="cc_competitor" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox9" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox10" runat="server" /></td>
                            </tr>
                            <tr>
                                <td><telerik:RadTextBox ID="RadTextBox3" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox4" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox11" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox12" runat="server" /></td>
                            </tr>
                            <tr>
                                <td><telerik:RadTextBox ID="RadTextBox5" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox6" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox13" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox14" runat="server" /></td>
                            </tr>
                            <tr>
                                <td><telerik:RadTextBox ID="RadTextBox15" runat="server" /></td>
                                <td><telerik:RadTextBox ID="RadTextBox16" runat="server" /></td>
                            </tr>
                        </table>
                        <telerik:RadButton ID="cc_save" runat="server" Text="Save" />
                    </asp:Panel>
                </telerik:RadPane>
            </telerik:RadSplitter>
        </telerik:RadPageView>
    </telerik:RadMultiPage>
</asp:Panel>
