' Lets a user view and enter survey answers for one country, stored in a MySQL database reached
' through the "marketsurvey" connection string, and shown inside a SharePoint page. The host sets
' Country before Load. Page_Load then reads the country's region data into fields and fills the
' version list, then the sheet tabs, then the topic and question tree for the area named by the
' "db" request parameter: general market, markets or competitor/customer. Each fill step queries
' by the selection of the step before it, so the order matters. Clicking a question calls a
' getQuestion method, which loads the question text and year labels and passes to a getAnswers
' method that fills the inputs. The save handlers write the inputs back by deleting, updating or
' inserting rows. Navigation item values encode the topic position and the topic and question ids,
' and later handlers parse those ids back out of them.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI
Imports System.Data.DataTable
Imports Microsoft.SharePoint
Imports System.ComponentModel
Imports System.Linq
Imports System.Xml.Linq
Imports Microsoft.SharePoint.Administration


Public Class Survey_FrontEndUserControl
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Read once when the control is constructed; in this code it serves only as the base URL for
    ''' the area redirects in db_navigation_ItemClick.
    ''' </summary>
    Private web As SPWeb = SPContext.Current.Web
    ''' <summary>
    ''' ISO code of the country, set through Country; it is the key for the country_base lookup in
    ''' Page_Load.
    ''' </summary>
    Private p_Country As String
    ''' <summary>
    ''' These three hold the full country name, region and subregion from country_base. They are set
    ''' again in every Page_Load where Country is non-empty and are written into each inserted
    ''' answer row by the save routines.
    ''' </summary>
    Private p_CountryFull As String
    Private p_Region As String
    Private p_Subregion As String

    ''' <summary>
    ''' When Country is empty, Page_Load skips all loading, so the host must set it before the Load
    ''' event.
    ''' </summary>
    Public Property Country() As String
        Get
            Return p_Country
        End Get
        Set(ByVal value As String)
            p_Country = value
        End Set
    End Property


    'Control AJAX Standard Code
    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        ' The startup script is registered under this control's ID, so each instance registers it
        ' once. It saves the form action into _spOriginalFormAction and sets
        ' _spSuppressFormOnSubmitWrapper before any partial postback runs.
        MyBase.OnInit(e)
        Page.ClientScript.RegisterStartupScript(GetType(Survey_FrontEnd), Me.ID, "_spOriginalFormAction = document.forms[0].action;_spSuppressFormOnSubmitWrapper=true;", True)
        If Page.Form IsNot Nothing Then
            Dim onsubmit As String = Page.Form.Attributes("onsubmit")
            ' Removing "return" means the value returned by _spFormOnSubmitWrapper can no longer
            ' cancel the submit. Only the exact default text is rewritten, and any other onsubmit
            ' value is left as it is.
            If Not String.IsNullOrEmpty(onsubmit) AndAlso onsubmit = "return _spFormOnSubmitWrapper();" Then
                Page.Form.Attributes("onsubmit") = "_spFormOnSubmitWrapper();"
            End If
        End If
        ' The Telerik controls need a ScriptManager, and a page may hold only one. A
        ' RadScriptManager is therefore added only when none exists, at index 0 of the form so
        ' that it comes before the controls that use it.
        Dim mgr As ScriptManager = ScriptManager.GetCurrent(Page)

        If mgr Is Nothing Then
            mgr = New RadScriptManager()
            Page.Form.Controls.AddAt(0, mgr)
        End If
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Everything below runs on first requests and on postbacks alike, except the area setup
        ' inside the IsPostBack test.
        If Not p_Country = "" Then

            ' A missing db parameter means the general market area. Any other value is passed
            ' through unchanged, so fillSheets queries with it and no branch of the Select Case
            ' below runs.
            Dim db As String = ""
            If Not Request.Params("db") Is Nothing Then
                db = Request.Params("db")
            Else : db = "generalmarket"
            End If

            ' Country must match a row in country_base, because Rows(0) is read without a check.
            ' For example, a row with country "Germany" and currency "EUR" for code "DE" shows
            ' "Germany (DE) : EUR".
            Dim BasicData As System.Data.DataTable = getSQLData("SELECT region, subregion, country, currency FROM country_base WHERE iso = @p0", p_Country)
            market_currency.Text = BasicData.Rows(0)("country").ToString() & " (" & p_Country & ") : " & BasicData.Rows(0)("currency").ToString()
            p_CountryFull = BasicData.Rows(0)("country").ToString()
            p_Region = BasicData.Rows(0)("region").ToString()
            p_Subregion = BasicData.Rows(0)("subregion").ToString()
            BasicData = Nothing

            ' The versions must be filled first, because fillSheets filters by
            ' versions.SelectedItem.Text. The sheets must come before any topic fill, because
            ' those fills filter by sheet_navigation.SelectedTab.Value. Both lists are rebuilt on
            ' every request, so later event handlers see fresh lists.
            fillVersions()
            fillSheets(db)


            ' On the first request the area menu item is selected, only that area's page and panel
            ' are made visible, and the first question of the first topic is opened.
            If Not Page.IsPostBack Then
                Select Case (db)
                    Case "generalmarket"
                        ' FindItemByValue finds the menu item whose value is the area name, and
                        ' its Index is used to select the same item in the menu's item list.
                        db_navigation.Items(db_navigation.Items.FindItemByValue("generalmarket").Index).Selected = True
                        page_gm.Visible = True
                        page_market.Visible = False
                        page_cc.Visible = False
                        panel_gm.Visible = True
                        panel_market.Visible = False
                        panel_cc.Visible = False

                        fillTopicsGM()
                        ' Items(0) requires at least one topic on the selected sheet; only the
                        ' question count of that first topic is checked.
                        If topic_navigation_gm.Items(0).Items.Count > 0 Then
                            ' A question value has the form "topic.position_topicid#questionid".
                            ' For example, "0.1_17#42" splits on "#" to give question id 42.
                            getQuestionGM(CInt(topic_navigation_gm.Items(0).Items(0).Value.Split("#")(1)))
                            topic_navigation_gm.Items(0).Items(0).Selected = True
                            topic_navigation_gm.Items(0).Expanded = True
                        End If

                    Case "markets"
                        db_navigation.Items(db_navigation.Items.FindItemByValue("markets").Index).Selected = True
                        page_gm.Visible = False
                        page_market.Visible = True
                        page_cc.Visible = False
                        panel_gm.Visible = False
                        panel_market.Visible = True
                        panel_cc.Visible = False

                        fillTopicsMarkets()
                        If topic_navigation_market.Items(0).Items.Count > 0 Then
                            getQuestionMarkets(CInt(topic_navigation_market.Items(0).Items(0).Value.Split("#")(1)))
                            topic_navigation_market.Items(0).Items(0).Selected = True
                            topic_navigation_market.Items(0).Expanded = True
                        End If

                    Case "competitorcustomer"
                        db_navigation.Items(db_navigation.Items.FindItemByValue("competitorcustomer").Index).Selected = True
                        page_gm.Visible = False
                        page_market.Visible = False
                        page_cc.Visible = True
                        panel_gm.Visible = False
                        panel_market.Visible = False
                        panel_cc.Visible = True

                        fillTopicsCC()
                        ' Competitor/customer topics have no question level, so only the first
                        ' topic is selected and its text becomes the headline.
                        If (topic_navigation_cc.Items.Count > 0) Then
                            topic_navigation_cc.Items(0).Selected = True
                            cc_topicheadline.Text = topic_navigation_cc.Items(0).Text
                        End If
                End Select
            ElseIf db = "generalmarket" AndAlso topic_navigation_gm.SelectedItem IsNot Nothing Then
                ' The year inputs exist only in the request that built them, so on a postback the
                ' selected question's inputs are built again before the click is handled, and the
                ' posted entries reach them.
                getQuestionGM(CInt(topic_navigation_gm.SelectedItem.Value.Split("#")(1)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The match is on the menu item text, so the texts in the markup must equal these strings.
    ''' Redirect with True ends the response, so no further page processing happens in this request.
    ''' </summary>
    Protected Sub db_navigation_ItemClick(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadMenuEventArgs) Handles db_navigation.ItemClick
        Select Case e.Item.Text
            Case "General Market"
                Response.Redirect(web.Url & "/default.aspx?db=generalmarket", True)
            Case "Markets"
                Response.Redirect(web.Url & "/default.aspx?db=markets", True)
            Case "Competitor/Customer"
                Response.Redirect(web.Url & "/default.aspx?db=competitorcustomer", True)
        End Select
    End Sub

    ''' <summary>
    ''' After a tab change the topic tree is rebuilt for the newly selected sheet, and its first
    ''' question is opened as on a first request. The area panels are left as they are.
    ''' </summary>
    Protected Sub sheet_navigation_TabClick(ByVal sender As Object, ByVal e As RadTabStripEventArgs) Handles sheet_navigation.TabClick
        Dim db As String = ""
        If Not Request.Params("db") Is Nothing Then
            db = Request.Params("db")
        Else : db = "generalmarket"
        End If

        ' Values of db other than these three cause no refill here.
        Select Case db
            Case "generalmarket"
                fillTopicsGM()
                If topic_navigation_gm.Items(0).Items.Count > 0 Then
                    getQuestionGM(CInt(topic_navigation_gm.Items(0).Items(0).Value.Split("#")(1)))
                    topic_navigation_gm.Items(0).Items(0).Selected = True
                    topic_navigation_gm.Items(0).Expanded = True
                End If

            Case "markets"
                fillTopicsMarkets()
                If topic_navigation_market.Items(0).Items.Count > 0 Then
                    getQuestionMarkets(CInt(topic_navigation_market.Items(0).Items(0).Value.Split("#")(1)))
                    topic_navigation_market.Items(0).Items(0).Selected = True
                    topic_navigation_market.Items(0).Expanded = True
                End If

            Case "competitorcustomer"
                fillTopicsCC()
                If (topic_navigation_cc.Items.Count > 0) Then
                    topic_navigation_cc.Items(0).Selected = True
                    cc_topicheadline.Text = topic_navigation_cc.Items(0).Text
                End If
        End Select
    End Sub

    '### Manage Navigation
    Protected Sub fillVersions()
        ' Only versions flagged 'true' are listed, newest id first, with the version text as the
        ' item text and the id as its value. The list is refilled on every load, so the version
        ' the user picked is selected again.
        Dim VersionData As System.Data.DataTable = getSQLData("SELECT id, version FROM versions WHERE active = 'true' ORDER BY id DESC")
        ' The index is saved before Clear and restored afterwards, so the user's pick survives the
        ' rebuild as long as the active versions keep their order.
        Dim selected As Integer = versions.SelectedIndex
        versions.Items.Clear()
        For k As Integer = 0 To VersionData.Rows.Count - 1
            ' The id becomes the item value, but every query in this control filters by
            ' versions.SelectedItem.Text, so the version text is the real key.
            versions.Items.Add(New RadComboBoxItem(VersionData.Rows(k)("version").ToString(), VersionData.Rows(k)("id").ToString()))
        Next
        versions.SelectedIndex = selected
    End Sub

    Protected Sub fillSheets(ByVal db As String)
        ' Tab values are sheet ids, and the topic queries filter on sheet = SelectedTab.Value.
        ' The tabs are rebuilt on every load, so the selected tab is selected again, and the first
        ' tab on the first request.
        Dim SheetData As System.Data.DataTable = getSQLData("SELECT id, sheet FROM sheet_base WHERE assigned_version = @p0 AND db = @p1 ORDER BY sortorder", versions.SelectedItem.Text, db)
        Dim selected As Integer = sheet_navigation.SelectedIndex
        sheet_navigation.Tabs.Clear()
        For k As Integer = 0 To SheetData.Rows.Count - 1
            sheet_navigation.Tabs.Add(New RadTab(SheetData.Rows(k)("sheet").ToString(), SheetData.Rows(k)("id").ToString()))
        Next
        ' A SelectedIndex of -1 becomes 0, which selects the first tab. The selection is restored
        ' by position, not by sheet id.
        sheet_navigation.SelectedIndex = Math.Max(selected, 0)
    End Sub

    Protected Sub fillTopicsGM()
        ' Parameters bind by position: @p0 is the version text and @p1 is the selected sheet id.
        Dim TopicData As System.Data.DataTable = getSQLData("SELECT id, topic FROM topics_gm WHERE assigned_version = @p0 AND sheet = @p1 ORDER BY sortorder", versions.SelectedItem.Text, sheet_navigation.SelectedTab.Value)
        ' The list must be empty before the loop, because Items(k) and the parent index handed to
        ' fillQuestionsGM both assume that topic k sits at index k.
        topic_navigation_gm.Items.Clear()

        For k As Integer = 0 To TopicData.Rows.Count - 1
            topic_navigation_gm.Items.Add(New RadPanelItem(TopicData.Rows(k)("topic").ToString()))
            ' Topic values have the form "k.0#id". For example, the third topic with id 17 gets
            ' "2.0#17". The save routines read the topic id from the part after "#".
            topic_navigation_gm.Items(k).Value = k & ".0#" & TopicData.Rows(k)("id").ToString()
            fillQuestionsGM(TopicData.Rows(k)("id").ToString(), k)
        Next
    End Sub

    Protected Sub fillQuestionsGM(ByVal topic_id As String, ByVal parent As Integer)
        Dim QuestionData As System.Data.DataTable = getSQLData("SELECT id, question FROM questions_gm WHERE assigned_version = @p0 AND topic = @p1 ORDER BY sortorder", versions.SelectedItem.Text, topic_id)

        For k As Integer = 0 To QuestionData.Rows.Count - 1
            topic_navigation_gm.Items(parent).Items.Add(New RadPanelItem(QuestionData.Rows(k)("question").ToString()))
            ' Questions are numbered from 1, so a question value never ends its position part in
            ' ".0" the way a topic does. For example, the second question (k = 1), with id 42, of
            ' topic 17 at index 2 gets "2.2_17#42".
            topic_navigation_gm.Items(parent).Items(k).Value = parent & "." & (k + 1) & "_" & topic_id & "#" & QuestionData.Rows(k)("id").ToString()
        Next
    End Sub

    Protected Sub fillTopicsMarkets()
        Dim TopicData As System.Data.DataTable = getSQLData("SELECT id, topic FROM topics_markets WHERE assigned_version = @p0 AND sheet = @p1 ORDER BY sortorder", versions.SelectedItem.Text, sheet_navigation.SelectedTab.Value)
        topic_navigation_market.Items.Clear()

        For k As Integer = 0 To TopicData.Rows.Count - 1
            topic_navigation_market.Items.Add(New RadPanelItem(TopicData.Rows(k)("topic").ToString()))
            ' Same value scheme as the general market tree. topic_navigation_market_ItemClick
            ' rebuilds the topic value from a question value, so the two must stay in step.
            topic_navigation_market.Items(k).Value = k & ".0#" & TopicData.Rows(k)("id").ToString()
            fillQuestionsMarkets(TopicData.Rows(k)("id").ToString(), k)
        Next
    End Sub

    Protected Sub fillQuestionsMarkets(ByVal topic_id As String, ByVal parent As Integer)
        Dim QuestionData As System.Data.DataTable = getSQLData("SELECT id, question FROM questions_markets WHERE assigned_version = @p0 AND topic = @p1 ORDER BY sortorder", versions.SelectedItem.Text, topic_id)

        For k As Integer = 0 To QuestionData.Rows.Count - 1
            topic_navigation_market.Items(parent).Items.Add(New RadPanelItem(QuestionData.Rows(k)("question").ToString()))
            ' Same format as fillQuestionsGM: "parent.(k+1)_topicid#questionid".
            topic_navigation_market.Items(parent).Items(k).Value = parent & "." & (k + 1) & "_" & topic_id & "#" & QuestionData.Rows(k)("id").ToString()
        Next
    End Sub

    Protected Sub fillTopicsCC()
        Dim TopicData As System.Data.DataTable = getSQLData("SELECT id, topic FROM topics_cc WHERE assigned_version = @p0 AND sheet = @p1 ORDER BY sortorder", versions.SelectedItem.Text, sheet_navigation.SelectedTab.Value)
        topic_navigation_cc.Items.Clear()

        For k As Integer = 0 To TopicData.Rows.Count - 1
            topic_navigation_cc.Items.Add(New RadPanelItem(TopicData.Rows(k)("topic").ToString()))
            ' Competitor/customer topics get no child questions, so this tree has one level only.
            topic_navigation_cc.Items(k).Value = k & ".0#" & TopicData.Rows(k)("id").ToString()
        Next
    End Sub

    '### GM Functions
    Protected Sub getQuestionGM(ByVal q_id As Integer)
        ' Each of the three lookups is expected to return exactly one row, since Rows(0) is read
        ' directly. The version row is found by its text, matching how every other query here keys
        ' versions.
        Dim QuestionData As System.Data.DataTable = getSQLData("SELECT topic, question, help, datatype, dropdown_possibilities FROM questions_gm WHERE id = @p0", q_id)
        Dim TopicData As System.Data.DataTable = getSQLData("SELECT topic, description FROM topics_gm WHERE id = @p0", QuestionData.Rows(0)("topic").ToString())
        Dim VersionData As System.Data.DataTable = getSQLData("SELECT years_gm FROM versions WHERE version = @p0", versions.SelectedItem.Text)

        gm_topicheadline.Text = TopicData.Rows(0)("topic").ToString()
        gm_topicdescription.Text = TopicData.Rows(0)("description").ToString()
        gm_questionheadline.Text = QuestionData.Rows(0)("question").ToString()
        gm_questiondescription.Text = QuestionData.Rows(0)("help").ToString()
        gm_questionheadline.Visible = True
        gm_questiondescription.Visible = True

        ' years_gm holds two years separated by ";". For example, "2010;2011" gives the labels
        ' "Year 2010" and "Year 2011". gm_save_Click reads the year back with Split(" ")(1), so
        ' the labels must keep the "Year N" form.
        gm_year1.Text = "Year " & VersionData.Rows(0)("years_gm").ToString().Split(";")(0)
        gm_year2.Text = "Year " & VersionData.Rows(0)("years_gm").ToString().Split(";")(1)

        ' Each placeholder must hold exactly one input, because getAnswersGM and gm_save_Click
        ' reach it as Controls(0).
        ph_gm_year1.Controls.Clear()
        ph_gm_year2.Controls.Clear()
        If QuestionData.Rows(0)("datatype").ToString() = "dropdown" Then
            Dim drop As New RadComboBox()
            Dim drop2 As New RadComboBox()
            drop.Skin = "Telerik"
            drop2.Skin = "Telerik"
            ' With view state off, the inputs keep nothing of their own between requests. Their
            ' content comes from the posted form or from getAnswersGM.
            drop.EnableViewState = False
            drop2.EnableViewState = False
            ' Fixed names let the inputs rebuilt on a postback receive the posted entries.
            drop.ID = "gm_year1_input"
            drop2.ID = "gm_year2_input"
            ' dropdown_possibilities is split on "#", and each piece becomes both the text and the
            ' value of an item in both boxes. For example, "Low#Medium#High" gives three items in
            ' each year's box.
            For i As Integer = 0 To QuestionData.Rows(0)("dropdown_possibilities").ToString().Split("#").Length - 1
                drop.Items.Add(New RadComboBoxItem(QuestionData.Rows(0)("dropdown_possibilities").ToString().Split("#")(i), QuestionData.Rows(0)("dropdown_possibilities").ToString().Split("#")(i)))
                drop2.Items.Add(New RadComboBoxItem(QuestionData.Rows(0)("dropdown_possibilities").ToString().Split("#")(i), QuestionData.Rows(0)("dropdown_possibilities").ToString().Split("#")(i)))
            Next
            ph_gm_year1.Controls.Add(drop)
            ph_gm_year2.Controls.Add(drop2)
        Else
            ' Any datatype other than "dropdown" gets a pair of free-text boxes.
            Dim txt1 As New RadTextBox()
            Dim txt2 As New RadTextBox()
            txt1.Skin = "Telerik"
            txt2.Skin = "Telerik"
            txt1.EnableViewState = False
            txt2.EnableViewState = False
            txt1.ID = "gm_year1_input"
            txt2.ID = "gm_year2_input"
            ph_gm_year1.Controls.Add(txt1)
            ph_gm_year2.Controls.Add(txt2)
        End If

        ' Both parts of years_gm go through CInt, so they must be numeric. The datatype is passed
        ' along so that getAnswersGM casts the inputs to the type built here.
        getAnswersGM(CInt(VersionData.Rows(0)("years_gm").ToString().Split(";")(0)), CInt(VersionData.Rows(0)("years_gm").ToString().Split(";")(1)), q_id, QuestionData.Rows(0)("datatype").ToString())
    End Sub

    Protected Sub getAnswersGM(ByVal firstyear As Integer, ByVal secondyear As Integer, ByVal q_id As Integer, ByVal datatype As String)
        ' Only Rows(0) of each year's result is used, so one stored row per question, version and
        ' year is expected.
        Dim FirstYearData As System.Data.DataTable = getSQLData("SELECT id, result FROM general_market_work WHERE question_id = @p0 AND assigned_version = @p1 AND year = @p2", q_id, versions.SelectedItem.Text, firstyear)
        Dim SecondYearData As System.Data.DataTable = getSQLData("SELECT id, result FROM general_market_work WHERE question_id = @p0 AND assigned_version = @p1 AND year = @p2", q_id, versions.SelectedItem.Text, secondyear)

        ' The datafilled labels record, for gm_save_Click, whether a row already exists and what
        ' kind of input holds the answer. They read "1_kind#rowid" when a row exists, for example
        ' "1_dropdown#305", and "0_kind" when none does.
        Select Case datatype
            Case "dropdown"
                Dim drop1 As RadComboBox = DirectCast(ph_gm_year1.Controls(0), RadComboBox)
                Dim drop2 As RadComboBox = DirectCast(ph_gm_year2.Controls(0), RadComboBox)

                If FirstYearData.Rows.Count > 0 Then
                    ' The stored result must equal the text of one of the listed possibilities.
                    ' Otherwise FindItemByText returns Nothing and reading Index throws.
                    drop1.Items(drop1.Items.FindItemByText(FirstYearData.Rows(0)("result").ToString()).Index).Selected = True
                    gm_year1_datafilled.Text = "1_dropdown#" & FirstYearData.Rows(0)("id").ToString()
                Else
                    gm_year1_datafilled.Text = "0_dropdown"
                End If

                If SecondYearData.Rows.Count > 0 Then
                    drop2.Items(drop2.Items.FindItemByText(SecondYearData.Rows(0)("result").ToString()).Index).Selected = True
                    gm_year2_datafilled.Text = "1_dropdown#" & SecondYearData.Rows(0)("id").ToString()
                Else
                    gm_year2_datafilled.Text = "0_dropdown"
                End If


            Case Else
                Dim txt1 As RadTextBox = DirectCast(ph_gm_year1.Controls(0), RadTextBox)
                Dim txt2 As RadTextBox = DirectCast(ph_gm_year2.Controls(0), RadTextBox)

                If FirstYearData.Rows.Count > 0 Then
                    ' A text answer is shown exactly as stored, and the row id goes into the label
                    ' so the save can update or delete that row.
                    txt1.Text = FirstYearData.Rows(0)("result").ToString()
                    gm_year1_datafilled.Text = "1_other#" & FirstYearData.Rows(0)("id").ToString()
                Else
                    gm_year1_datafilled.Text = "0_other"
                End If

                If SecondYearData.Rows.Count > 0 Then
                    txt2.Text = SecondYearData.Rows(0)("result").ToString()
                    gm_year2_datafilled.Text = "1_other#" & SecondYearData.Rows(0)("id").ToString()
                Else
                    gm_year2_datafilled.Text = "0_other"
                End If
        End Select
    End Sub

    '### Markets Functions
    Protected Sub getQuestionMarkets(ByVal q_id As Integer)
        ' The same single-row expectations hold as in getQuestionGM.
        Dim QuestionData As System.Data.DataTable = getSQLData("SELECT topic, question, help FROM questions_markets WHERE id = @p0", q_id)
        Dim TopicData As System.Data.DataTable = getSQLData("SELECT topic, description FROM topics_markets WHERE id = @p0", QuestionData.Rows(0)("topic").ToString())
        Dim VersionData As System.Data.DataTable = getSQLData("SELECT years_markets, market_ref_year FROM versions WHERE version = @p0", versions.SelectedItem.Text)

        market_topicheadline.Text = TopicData.Rows(0)("topic").ToString()
        market_topicdescription.Text = TopicData.Rows(0)("description").ToString()
        market_questionheadline.Text = QuestionData.Rows(0)("question").ToString()
        market_questiondescription.Text = QuestionData.Rows(0)("help").ToString()
        market_questionheadline.Visible = True
        market_questiondescription.Visible = True

        ' The first column shows only the reference year; no answers are loaded into it or saved
        ' from it.
        market_year1.Text = "Year " & VersionData.Rows(0)("market_ref_year").ToString()
        ' years_markets holds five years separated by ";". For example, "2012;2013;2014;2015;2016"
        ' labels columns 2 to 6, and market_save_Click parses each year back from these labels.
        market_year2.Text = "Year " & VersionData.Rows(0)("years_markets").ToString().Split(";")(0)
        market_year3.Text = "Year " & VersionData.Rows(0)("years_markets").ToString().Split(";")(1)
        market_year4.Text = "Year " & VersionData.Rows(0)("years_markets").ToString().Split(";")(2)
        market_year5.Text = "Year " & VersionData.Rows(0)("years_markets").ToString().Split(";")(3)
        market_year6.Text = "Year " & VersionData.Rows(0)("years_markets").ToString().Split(";")(4)

        ' All five parts go through CInt, so years_markets must hold five numeric parts.
        getAnswersMarkets(CInt(VersionData.Rows(0)("years_markets").ToString().Split(";")(0)), CInt(VersionData.Rows(0)("years_markets").ToString().Split(";")(1)), CInt(VersionData.Rows(0)("years_markets").ToString().Split(";")(2)), CInt(VersionData.Rows(0)("years_markets").ToString().Split(";")(3)), CInt(VersionData.Rows(0)("years_markets").ToString().Split(";")(4)), q_id)
    End Sub

    Protected Sub getAnswersMarkets(ByVal firstyear As Integer, ByVal secondyear As Integer, ByVal thirdyear As Integer, ByVal fourthyear As Integer, ByVal fithyear As Integer, ByVal q_id As Integer)
        ' Each year can return up to two rows, one for the unit and one for the value, told apart
        ' by their datatype column.
        Dim FirstYearData As System.Data.DataTable = getSQLData("SELECT result, datatype FROM market_survey_work WHERE question_id = @p0 AND assigned_version = @p1 AND year = @p2", q_id, versions.SelectedItem.Text, firstyear)
        Dim SecondYearData As System.Data.DataTable = getSQLData("SELECT result, datatype FROM market_survey_work WHERE question_id = @p0 AND assigned_version = @p1 AND year = @p2", q_id, versions.SelectedItem.Text, secondyear)
        Dim ThirdYearData As System.Data.DataTable = getSQLData("SELECT result, datatype FROM market_survey_work WHERE question_id = @p0 AND assigned_version = @p1 AND year = @p2", q_id, versions.SelectedItem.Text, thirdyear)
        Dim FourthYearData As System.Data.DataTable = getSQLData("SELECT result, datatype FROM market_survey_work WHERE question_id = @p0 AND assigned_version = @p1 AND year = @p2", q_id, versions.SelectedItem.Text, fourthyear)
        Dim FithYearData As System.Data.DataTable = getSQLData("SELECT result, datatype FROM market_survey_work WHERE question_id = @p0 AND assigned_version = @p1 AND year = @p2", q_id, versions.SelectedItem.Text, fithyear)

        ' Boxes of a year without a stored row are emptied, so no answer of the previous question stays.
        For Each box As RadTextBox In {market_txt_year2_value, market_txt_year2_unit, market_txt_year3_value, market_txt_year3_unit, market_txt_year4_value, market_txt_year4_unit, market_txt_year5_value, market_txt_year5_unit, market_txt_year6_value, market_txt_year6_unit}
            box.Text = ""
        Next

        ' A row with datatype "Number" fills the unit box and any other row fills the value box.
        ' If two rows share a datatype, the later one in the result wins.
        If FirstYearData.Rows.Count > 0 Then
            For i As Integer = 0 To FirstYearData.Rows.Count - 1
                If FirstYearData.Rows(i)("datatype").ToString() = "Number" Then
                    market_txt_year2_unit.Text = FirstYearData.Rows(i)("result").ToString()
                Else : market_txt_year2_value.Text = FirstYearData.Rows(i)("result").ToString()
                End If
            Next
        End If

        If SecondYearData.Rows.Count > 0 Then
            For i As Integer = 0 To SecondYearData.Rows.Count - 1
                If SecondYearData.Rows(i)("datatype").ToString() = "Number" Then
                    market_txt_year3_unit.Text = SecondYearData.Rows(i)("result").ToString()
                Else : market_txt_year3_value.Text = SecondYearData.Rows(i)("result").ToString()
                End If
            Next
        End If

        If ThirdYearData.Rows.Count > 0 Then
            For i As Integer = 0 To ThirdYearData.Rows.Count - 1
                If ThirdYearData.Rows(i)("datatype").ToString() = "Number" Then
                    market_txt_year4_unit.Text = ThirdYearData.Rows(i)("result").ToString()
                Else : market_txt_year4_value.Text = ThirdYearData.Rows(i)("result").ToString()
                End If
            Next
        End If

        If FourthYearData.Rows.Count > 0 Then
            For i As Integer = 0 To FourthYearData.Rows.Count - 1
                If FourthYearData.Rows(i)("datatype").ToString() = "Number" Then
                    market_txt_year5_unit.Text = FourthYearData.Rows(i)("result").ToString()
                Else : market_txt_year5_value.Text = FourthYearData.Rows(i)("result").ToString()
                End If
            Next
        End If

        If FithYearData.Rows.Count > 0 Then
            For i As Integer = 0 To FithYearData.Rows.Count - 1
                If FithYearData.Rows(i)("datatype").ToString() = "Number" Then
                    market_txt_year6_unit.Text = FithYearData.Rows(i)("result").ToString()
                Else : market_txt_year6_value.Text = FithYearData.Rows(i)("result").ToString()
                End If
            Next
        End If

    End Sub

    '### General Market - Save routine
    Protected Sub gm_save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles gm_save.Click
        ' A question must be selected, so its parent item is the topic. The datafilled labels were
        ' set again by getAnswersGM during this postback's Page_Load, so they reflect the database
        ' just before the save.
        Dim selected_topic As RadPanelItem = CType(topic_navigation_gm.SelectedItem.Parent, RadPanelItem)
        Dim ergebnis As String = ""

        ' A "1" appears only in the "1_kind#rowid" form, because "0_dropdown" and "0_other"
        ' contain none. The row id is then the part after "#".
        If gm_year1_datafilled.Text.Contains("1") Then
            If gm_year1_datafilled.Text.Contains("dropdown") Then
                ergebnis = DirectCast(ph_gm_year1.Controls(0), RadComboBox).SelectedItem.Text
            Else
                ergebnis = DirectCast(ph_gm_year1.Controls(0), RadTextBox).Text
            End If

            ' An existing answer cleared to blank is deleted, and any other text replaces the
            ' stored result.
            If ergebnis.Trim() = "" Then
                SaveEditSQLData("DELETE FROM general_market_work WHERE id = " & CInt(gm_year1_datafilled.Text.Split("#")(1)))
            Else : SaveEditSQLData("UPDATE general_market_work SET result = @p0 WHERE id = " & CInt(gm_year1_datafilled.Text.Split("#")(1)), ergebnis)
            End If
        Else

            ' With no stored row, the answer is inserted only when it is not blank.
            If gm_year1_datafilled.Text.Contains("dropdown") Then
                ergebnis = DirectCast(ph_gm_year1.Controls(0), RadComboBox).SelectedItem.Text
            Else
                ergebnis = DirectCast(ph_gm_year1.Controls(0), RadTextBox).Text
            End If

            If Not ergebnis.Trim() = "" Then
                ' The question id comes from the selected item's value after "#", and the year
                ' from the label, so "Year 2010" gives 2010. The topic id comes from the parent
                ' value, so "2.0#17" gives 17.
                SaveEditSQLData("INSERT INTO general_market_work (assigned_version, region, subregion, country, topic, topic_id, question, question_id, year, result) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, " & CInt(topic_navigation_gm.SelectedItem.Value.Split("#")(1)) & ", " & CInt(gm_year1.Text.Split(" ")(1)) & ", @p7)", versions.SelectedItem.Text, p_Region, p_Subregion, p_CountryFull, selected_topic.Text, selected_topic.Value.Split("#")(1), topic_navigation_gm.SelectedItem.Text, ergebnis)
            End If
        End If

        ' The second year follows the same rules using its own label, placeholder and datafilled
        ' flag. The two writes run separately, so one can succeed without the other.
        If gm_year2_datafilled.Text.Contains("1") Then
            If gm_year2_datafilled.Text.Contains("dropdown") Then
                ergebnis = DirectCast(ph_gm_year2.Controls(0), RadComboBox).SelectedItem.Text
            Else
                ergebnis = DirectCast(ph_gm_year2.Controls(0), RadTextBox).Text
            End If

            If ergebnis.Trim() = "" Then
                SaveEditSQLData("DELETE FROM general_market_work WHERE id = " & CInt(gm_year2_datafilled.Text.Split("#")(1)))
            Else : SaveEditSQLData("UPDATE general_market_work SET result = @p0 WHERE id = " & CInt(gm_year2_datafilled.Text.Split("#")(1)), ergebnis)
            End If
        Else
            If gm_year2_datafilled.Text.Contains("dropdown") Then
                ergebnis = DirectCast(ph_gm_year2.Controls(0), RadComboBox).SelectedItem.Text
            Else
                ergebnis = DirectCast(ph_gm_year2.Controls(0), RadTextBox).Text
            End If

            ' The insert differs from the first year's only in the year taken from gm_year2.
            If Not ergebnis.Trim() = "" Then
                SaveEditSQLData("INSERT INTO general_market_work (assigned_version, region, subregion, country, topic, topic_id, question, question_id, year, result) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, " & CInt(topic_navigation_gm.SelectedItem.Value.Split("#")(1)) & ", " & CInt(gm_year2.Text.Split(" ")(1)) & ", @p7)", versions.SelectedItem.Text, p_Region, p_Subregion, p_CountryFull, selected_topic.Text, selected_topic.Value.Split("#")(1), topic_navigation_gm.SelectedItem.Text, ergebnis)
            End If
        End If

    End Sub

    '### Markets - Save routine
    Protected Sub market_save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles market_save.Click
        ' This is the inverse of getAnswersMarkets. A question must be selected, and its parent item
        ' is the topic. In year columns 2 to 6 the unit box is the row with datatype "Number" and
        ' the value box the row with datatype "Value"; the year is parsed from the column's label.
        Dim selected_question As RadPanelItem = topic_navigation_market.SelectedItem
        ' Each array lines up by index, so column i uses years(i), units(i) and values(i).
        Dim selected_topic As RadPanelItem = CType(selected_question.Parent, RadPanelItem)
        Dim years() As Label = {market_year2, market_year3, market_year4, market_year5, market_year6}
        Dim units() As RadTextBox = {market_txt_year2_unit, market_txt_year3_unit, market_txt_year4_unit, market_txt_year5_unit, market_txt_year6_unit}
        Dim values() As RadTextBox = {market_txt_year2_value, market_txt_year3_value, market_txt_year4_value, market_txt_year5_value, market_txt_year6_value}

        For i As Integer = 0 To years.Length - 1
            ' For example, the label "Year 2013" gives 2013.
            Dim year As Integer = CInt(years(i).Text.Split(" ")(1))
            ' Each year gets two independent writes, one for the unit row and one for the value
            ' row.
            saveAnswerMarkets(selected_topic, selected_question, year, "Number", units(i).Text)
            saveAnswerMarkets(selected_topic, selected_question, year, "Value", values(i).Text)
        Next
    End Sub

    Protected Sub saveAnswerMarkets(ByVal topic As RadPanelItem, ByVal question As RadPanelItem, ByVal year As Integer, ByVal datatype As String, ByVal ergebnis As String)
        ' As in the GM save, an existing row with a blank box is deleted, an existing row with text
        ' is updated, a missing row with text is inserted and a missing row with a blank box writes
        ' nothing.
        Dim q_id As Integer = CInt(question.Value.Split("#")(1))
        ' Parameters bind in order: question id, version text, year and datatype. Only the first
        ' matching row is acted on below.
        Dim AnswerData As System.Data.DataTable = getSQLData("SELECT id FROM market_survey_work WHERE question_id = @p0 AND assigned_version = @p1 AND year = @p2 AND datatype = @p3", q_id, versions.SelectedItem.Text, year, datatype)

        If AnswerData.Rows.Count > 0 Then
            If ergebnis.Trim() = "" Then
                ' The row id is passed as a parameter, in the type read from the lookup.
                SaveEditSQLData("DELETE FROM market_survey_work WHERE id = @p0", AnswerData.Rows(0)("id"))
            Else : SaveEditSQLData("UPDATE market_survey_work SET result = @p0 WHERE id = @p1", ergebnis, AnswerData.Rows(0)("id"))
            End If
        ElseIf Not ergebnis.Trim() = "" Then
            ' Eleven values fill @p0 to @p10 in column order. The topic id is the part after "#"
            ' of a topic value such as "2.0#17".
            SaveEditSQLData("INSERT INTO market_survey_work (assigned_version, region, subregion, country, topic, topic_id, question, question_id, year, datatype, result) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)", versions.SelectedItem.Text, p_Region, p_Subregion, p_CountryFull, topic.Text, topic.Value.Split("#")(1), question.Text, q_id, year, datatype, ergebnis)
        End If
    End Sub

    '### CC - Save routine
    Protected Sub cc_save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cc_save.Click

    End Sub


    ''' <summary>
    ''' Clicking a topic heading opens its first question, clicking a question opens that question.
    ''' A topic with no questions would fail on Items(0).
    ''' </summary>
    Protected Sub topic_navigation_gm_ItemClick(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadPanelBarEventArgs) Handles topic_navigation_gm.ItemClick
        ' Top-level topic items are owned by the panel bar itself, and question items are owned by
        ' their topic item.
        If TypeOf (e.Item.Owner) Is RadPanelBar Then
            e.Item.Expanded = True
            e.Item.Items(0).Selected = True
            getQuestionGM(CInt(e.Item.Items(0).Value.Split("#")(1)))
        Else
            getQuestionGM(CInt(e.Item.Value.Split("#")(1)))
        End If
    End Sub

    Protected Sub topic_navigation_market_ItemClick(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadPanelBarEventArgs) Handles topic_navigation_market.ItemClick
        ' A topic click only shows the topic title and hides the question text. It loads no
        ' question data, so the year boxes keep what they showed before.
        If TypeOf (e.Item.Owner) Is RadPanelBar Then
            market_topicheadline.Text = e.Item.Text
            market_questionheadline.Visible = False
            market_questiondescription.Visible = False
        Else
            ' The topic value is rebuilt from the question value. For example, "2.2_17#42" gives
            ' "2" before the first "." and "17" between "_" and "#", so it looks for "2.0#17".
            ' e.Item.Owner.Owner is the panel bar, and True makes the search include nested items.
            market_topicheadline.Text = e.Item.Owner.Owner.Items.FindItemByValue(e.Item.Value.Split(".")(0) & ".0#" & e.Item.Value.Split("_")(1).Split("#")(0), True).Text
            market_questionheadline.Text = e.Item.Text
            market_questionheadline.Visible = True
            market_questiondescription.Visible = True
            getQuestionMarkets(CInt(e.Item.Value.Split("#")(1)))
        End If
    End Sub

    Protected Sub topic_navigation_cc_ItemClick(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadPanelBarEventArgs) Handles topic_navigation_cc.ItemClick
        ' Competitor/customer topics have no questions, so a click only changes the headline.
        cc_topicheadline.Text = e.Item.Text
    End Sub


    'Administrator Stuff
    Protected Function getSQLData(ByVal query As String) As System.Data.DataTable
        ' Each call opens its own connection from the "marketsurvey" connection string and returns
        ' a DataTable that has been filled. The table holds its rows after the Using block
        ' disposes the connection.
        Dim Connectionstring As String = ConfigurationManager.ConnectionStrings("marketsurvey").ConnectionString
        Using Connection As New MySqlConnection(Connectionstring)
            Dim command As MySqlCommand = New MySqlCommand(query, Connection)
            Connection.Open()
            Dim reader As MySqlDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
            Dim rsdoc As New DataTable()
            ' Load copies all rows into the table, so callers never hold an open reader.
            rsdoc.Load(reader)

            Return rsdoc
        End Using
    End Function

    Protected Function getSQLData(ByVal query As String, ByVal ParamArray values() As Object) As System.Data.DataTable
        Dim Connectionstring As String = ConfigurationManager.ConnectionStrings("marketsurvey").ConnectionString
        Using Connection As New MySqlConnection(Connectionstring)
            Dim command As MySqlCommand = New MySqlCommand(query, Connection)
            For i As Integer = 0 To values.Length - 1
                ' A Nothing value binds as an empty string. AddWithValue takes the parameter type
                ' from the value, so integer ids bind as integers.
                command.Parameters.AddWithValue("@p" & i, If(values(i), ""))
            Next
            Connection.Open()
            Dim reader As MySqlDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
            Dim rsdoc As New DataTable()
            rsdoc.Load(reader)

            Return rsdoc
        End Using
    End Function

    ''' <summary>
    ''' Each statement runs on its own connection, and no transaction spans several calls.
    ''' </summary>
    Protected Sub SaveEditSQLData(ByVal query As String)
        Dim Connectionstring As String = ConfigurationManager.ConnectionStrings("marketsurvey").ConnectionString
        Using Connection As New MySqlConnection(Connectionstring)
            Dim command As MySqlCommand = New MySqlCommand(query, Connection)
            Connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

    Protected Sub SaveEditSQLData(ByVal query As String, ByVal ParamArray values() As Object)
        Dim Connectionstring As String = ConfigurationManager.ConnectionStrings("marketsurvey").ConnectionString
        Using Connection As New MySqlConnection(Connectionstring)
            Dim command As MySqlCommand = New MySqlCommand(query, Connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, If(values(i), ""))
            Next
            Connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

End Class
