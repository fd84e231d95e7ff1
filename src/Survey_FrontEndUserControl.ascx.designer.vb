Partial Public Class Survey_FrontEndUserControl

    '''<summary>
    '''RadAjaxLoadingPanel1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadAjaxLoadingPanel1 As Global.Telerik.Web.UI.RadAjaxLoadingPanel

    '''<summary>
    '''db_navigation-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents db_navigation As Global.Telerik.Web.UI.RadMenu

    '''<summary>
    '''market_currency-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_currency As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''versions-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents versions As Global.Telerik.Web.UI.RadComboBox

    '''<summary>
    '''panel1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''sheet_navigation-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents sheet_navigation As Global.Telerik.Web.UI.RadTabStrip

    '''<summary>
    '''page_gm-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents page_gm As Global.Telerik.Web.UI.RadMultiPage

    Protected WithEvents RadPageView1 As Global.Telerik.Web.UI.RadPageView
    Protected WithEvents SplitterContainer As Global.Telerik.Web.UI.RadSplitter
    Protected WithEvents LeftPane As Global.Telerik.Web.UI.RadPane
    '''<summary>
    '''topic_navigation_gm-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents topic_navigation_gm As Global.Telerik.Web.UI.RadPanelBar
    Protected WithEvents Splitter As Global.Telerik.Web.UI.RadSplitBar
    Protected WithEvents RightPane As Global.Telerik.Web.UI.RadPane
    '''<summary>
    '''panel_gm-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents panel_gm As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''gm_topicheadline-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_topicheadline As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gm_topicdescription-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_topicdescription As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gm_questionheadline-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_questionheadline As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gm_questiondescription-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_questiondescription As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gm_year1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_year1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gm_year1_datafilled-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_year1_datafilled As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ph_gm_year1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents ph_gm_year1 As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''gm_year2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_year2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gm_year2_datafilled-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_year2_datafilled As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ph_gm_year2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents ph_gm_year2 As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''gm_comment-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_comment As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''gm_txt_comment-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_txt_comment As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''gm_save-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents gm_save As Global.Telerik.Web.UI.RadButton

    '''<summary>
    '''page_market-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents page_market As Global.Telerik.Web.UI.RadMultiPage

    Protected WithEvents RadPageView3 As Global.Telerik.Web.UI.RadPageView
    Protected WithEvents RadSplitter1 As Global.Telerik.Web.UI.RadSplitter
    Protected WithEvents RadPane1 As Global.Telerik.Web.UI.RadPane

    '''<summary>
    '''topic_navigation_market-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents topic_navigation_market As Global.Telerik.Web.UI.RadPanelBar
    Protected WithEvents RadSplitBar1 As Global.Telerik.Web.UI.RadSplitBar
    Protected WithEvents RadPane2 As Global.Telerik.Web.UI.RadPane

    '''<summary>
    '''panel_market-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents panel_market As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''market_topicheadline-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_topicheadline As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_topicdescription-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_topicdescription As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_questionheadline-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_questionheadline As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_questiondescription-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_questiondescription As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_year1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_year1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_txt_year1_value-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year1_value As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year1_unit-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year1_unit As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year1_msv-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year1_msv As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year1_msu-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year1_msu As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year1_aup-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year1_aup As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year1_agr-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year1_agr As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_year2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_year2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_txt_year2_value-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year2_value As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year2_unit-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year2_unit As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year2_msv-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year2_msv As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year2_msu-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year2_msu As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year2_aup-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year2_aup As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year2_agr-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year2_agr As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_year3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_year3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_txt_year3_value-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year3_value As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year3_unit-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year3_unit As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year3_msv-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year3_msv As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year3_msu-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year3_msu As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year3_aup-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year3_aup As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year3_agr-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year3_agr As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_year4-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_year4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_txt_year4_value-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year4_value As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year4_unit-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year4_unit As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year4_msv-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year4_msv As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year4_msu-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year4_msu As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year4_aup-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year4_aup As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year4_agr-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year4_agr As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_year5-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_year5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_txt_year5_value-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year5_value As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year5_unit-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year5_unit As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year5_msv-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year5_msv As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year5_msu-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year5_msu As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year5_aup-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year5_aup As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year5_agr-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year5_agr As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_year6-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_year6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''market_txt_year6_value-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year6_value As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year6_unit-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year6_unit As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year6_msv-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year6_msv As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year6_msu-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year6_msu As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year6_aup-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year6_aup As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_txt_year6_agr-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_txt_year6_agr As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''market_save-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents market_save As Global.Telerik.Web.UI.RadButton

    '''<summary>
    '''page_cc-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents page_cc As Global.Telerik.Web.UI.RadMultiPage

    Protected WithEvents RadPageView5 As Global.Telerik.Web.UI.RadPageView
    Protected WithEvents RadSplitter2 As Global.Telerik.Web.UI.RadSplitter
    Protected WithEvents RadPane3 As Global.Telerik.Web.UI.RadPane

    '''<summary>
    '''topic_navigation_cc-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents topic_navigation_cc As Global.Telerik.Web.UI.RadPanelBar
    Protected WithEvents RadSplitBar2 As Global.Telerik.Web.UI.RadSplitBar
    Protected WithEvents RadPane4 As Global.Telerik.Web.UI.RadPane

    '''<summary>
    '''panel_cc-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents panel_cc As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''cc_topicheadline-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cc_topicheadline As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cc_topichelp-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cc_topichelp As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''customer_year_value-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents customer_year_value As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''customer_year_units-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents customer_year_units As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''competitor_year_value-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents competitor_year_value As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''competitor_year_units-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents competitor_year_units As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cc_customer-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cc_customer As Global.Telerik.Web.UI.RadComboBox

    '''<summary>
    '''RadTextBox1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox1 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox2 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''cc_competitor-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cc_competitor As Global.Telerik.Web.UI.RadComboBox

    '''<summary>
    '''RadTextBox9-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox9 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox10-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox10 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox3 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox4-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox4 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox11-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox11 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox12-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox12 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox5-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox5 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox6-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox6 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox13-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox13 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox14-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox14 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox15-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox15 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''RadTextBox16-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents RadTextBox16 As Global.Telerik.Web.UI.RadTextBox

    '''<summary>
    '''cc_save-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaftsdeklaration aus dem Designerdatei in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cc_save As Global.Telerik.Web.UI.RadButton
End Class
