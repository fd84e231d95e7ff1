''' <summary>Panel and tab clicks on the Markets and Competitor/Customer pages, and the market save.</summary>
Public Class MarketsTests
    Inherits SurveyTest

    <Fact>
    Public Sub MarketTopicAndQuestionClicksOpenTheClickedQuestionWithItsOwnAnswers()
        ' A topic click opens no question here: Text finds no question headline, so it returns
        ' Nothing.
        Dim page As SitePage = SitePage.Open("default.aspx?db=markets").Click("Prices")
        Assert.Equal("Prices", page.Text("market_topicheadline"))
        Assert.Null(page.Text("market_questionheadline"))
        ' Clicking a question also switches the topic headline to the topic that question belongs
        ' to.
        page = page.Click("Vehicle parc")
        Assert.Equal("Market volume", page.Text("market_topicheadline"))
        Assert.Equal("Vehicle parc", page.Text("market_questionheadline"))
        Assert.Equal("Cars on the road at year end.", page.Text("market_questiondescription"))
        ' Vehicle parc has no stored rows, so the value and unit boxes of columns 2 and 3 are all
        ' empty.
        Assert.Equal({"", "", "", ""}, {page.Entry("market_txt_year2_value"), page.Entry("market_txt_year2_unit"), page.Entry("market_txt_year3_value"), page.Entry("market_txt_year3_unit")})
        ' A save stores the clicked question's own entries, and nothing of the question shown before.
        page = page.Save("market_save", Changes("market_txt_year2_value", "47.7"))
        Assert.Equal({New Object() {2011, "Value", "47.7"}}, Rows("SELECT year, datatype, result FROM market_survey_work WHERE question_id = 2"))
        ' Going back to New registrations shows its own stored 2011 value and number again, so
        ' nothing from Vehicle parc is carried over.
        page = page.Click("New registrations")
        Assert.Equal("Cars registered for the first time.", page.Text("market_questiondescription"))
        Assert.Equal({"88.5", "3173634"}, {page.Entry("market_txt_year2_value"), page.Entry("market_txt_year2_unit")})
    End Sub

    <Fact>
    Public Sub MarketTabClickLoadsTheSheetAndOpensItsFirstQuestion()
        ' Opening a sheet by its tab rebuilds the topic bar from that sheet and selects its first
        ' question.
        Dim page As SitePage = SitePage.Open("default.aspx?db=markets").Click("Trucks")
        Assert.Equal({"Heavy trucks", "Registrations over 16 t"}, page.Items("topic_navigation_market"))
        Assert.Equal("Registrations over 16 t", page.Selected("topic_navigation_market"))
        Assert.Equal("Registrations over 16 t", page.Text("market_questionheadline"))
        ' No answer of the car question stays in the boxes.
        Assert.Equal("", page.Entry("market_txt_year2_value"))
        Assert.Equal("", page.Entry("market_txt_year2_unit"))
    End Sub

    <Fact>
    Public Sub CompetitorCustomerTopicAndTabClicks()
        Dim page As SitePage = SitePage.Open("default.aspx?db=competitorcustomer").Click("Competitors")
        Assert.Equal("Competitors", page.Text("cc_topicheadline"))
        ' After the Key Accounts tab, the bar lists the same two topics and selects the first one
        ' again.
        page = page.Click("Key Accounts")
        Assert.Equal({"Customers", "Competitors"}, page.Items("topic_navigation_cc"))
        Assert.Equal("Customers", page.Selected("topic_navigation_cc"))
        Assert.Equal("Customers", page.Text("cc_topicheadline"))
    End Sub

    <Fact>
    Public Sub MarketSaveWritesValueAndUnitRowsThatReloadInTheSameBoxes()
        ' Columns 4 and 5 are 2013 and 2014. Each column's value box writes a "Value" row and its
        ' unit box a "Number" row, so four rows result, ordered here by year and then datatype.
        SitePage.Open("default.aspx?db=markets").Save("market_save", Changes("market_txt_year4_value", "91.0", "market_txt_year4_unit", "3200000", "market_txt_year5_value", "93.4", "market_txt_year5_unit", "3250000"))
        Assert.Equal({New Object() {Version, "Europe", "Western Europe", "Germany", "Market volume", 1, "New registrations", 2013, "Number", "3200000"},
                      New Object() {Version, "Europe", "Western Europe", "Germany", "Market volume", 1, "New registrations", 2013, "Value", "91.0"},
                      New Object() {Version, "Europe", "Western Europe", "Germany", "Market volume", 1, "New registrations", 2014, "Number", "3250000"},
                      New Object() {Version, "Europe", "Western Europe", "Germany", "Market volume", 1, "New registrations", 2014, "Value", "93.4"}},
                     Rows("SELECT assigned_version, region, subregion, country, topic, topic_id, question, year, datatype, result FROM market_survey_work WHERE question_id = 1 AND year >= 2013 ORDER BY year, datatype"))
        ' A fresh open puts each stored row back in the box it came from.
        Dim page As SitePage = SitePage.Open("default.aspx?db=markets")
        Assert.Equal({"91.0", "3200000", "93.4", "3250000"}, {page.Entry("market_txt_year4_value"), page.Entry("market_txt_year4_unit"), page.Entry("market_txt_year5_value"), page.Entry("market_txt_year5_unit")})
    End Sub

    <Fact>
    Public Sub MarketSaveUpdatesOrDeletesStoredRowsAndLeavesBlankColumnsAlone()
        Dim before As Integer = Rows("SELECT id FROM market_survey_work").Count
        ' The 2011 value changes from 88.5 to 89.0 and is updated in place. Its blanked unit box
        ' deletes the stored "Number" row (3173634), so the table loses exactly one row. The 2012
        ' row posted as rendered stays unchanged.
        SitePage.Open("default.aspx?db=markets").Save("market_save", Changes("market_txt_year2_value", "89.0", "market_txt_year2_unit", ""))
        Assert.Equal({New Object() {2011, "Value", "89.0"}, New Object() {2012, "Value", "86.2"}},
                     Rows("SELECT year, datatype, result FROM market_survey_work WHERE question_id = 1 ORDER BY year"))
        Assert.Equal(before - 1, Rows("SELECT id FROM market_survey_work").Count)
    End Sub
End Class
