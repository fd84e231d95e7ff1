Imports System.IO

''' <summary>The three pages as they are first shown, the menu and an unset country.</summary>
Public Class PageTests
    Inherits SurveyTest

    <Fact>
    Public Sub GeneralMarketShowsTheNewestActiveVersionAndItsFirstQuestion()
        ' default.aspx without a db parameter opens General Market. The version list shows the
        ' newest version first and has it selected.
        Dim page As SitePage = SitePage.Open()
        Assert.Equal("Germany (DE) : EUR", page.Text("market_currency"))
        Assert.Equal({"*MST 2011", "MST 2010"}, page.Options("versions"))
        Assert.Equal("General Market", page.Selected("db_navigation"))
        Assert.Equal("Economy", page.Selected("sheet_navigation"))
        ' Regulation is rendered as a tab link but is not the selected one.
        Assert.Contains(">Regulation</a>", page.Html)
        ' The topic bar lists depth-first: each topic is followed by its questions.
        Assert.Equal({"Macroeconomy", "GDP growth (%)", "Is the economy in recession?", "Labour market", "Unemployment rate (%)"}, page.Items("topic_navigation_gm"))
        Assert.Equal("GDP growth (%)", page.Selected("topic_navigation_gm"))
        Assert.Equal("Macroeconomy", page.Text("gm_topicheadline"))
        Assert.Equal("Overall economic situation of the country.", page.Text("gm_topicdescription"))
        Assert.Equal("GDP growth (%)", page.Text("gm_questionheadline"))
        Assert.Equal("Real growth of the gross domestic product.", page.Text("gm_questiondescription"))
        ' The two year columns are labelled 2010 and 2011, and the entries below them come from
        ' those years' rows.
        Assert.Equal("Year 2010", page.Text("gm_year1"))
        Assert.Equal("Year 2011", page.Text("gm_year2"))
        Assert.Equal("3.6", page.Entry("gm_year1_input"))
        Assert.Equal("3.0", page.Entry("gm_year2_input"))
        ' No element of the markets section is rendered on this page at all.
        Assert.DoesNotContain("ctl00_page_market", page.Html)
    End Sub

    <Fact>
    Public Sub MarketsShowsTheFirstQuestionWithItsAnswersInTheYearColumns()
        Dim page As SitePage = SitePage.Open("default.aspx?db=markets")
        Assert.Equal("Markets", page.Selected("db_navigation"))
        Assert.Equal("Passenger Cars", page.Selected("sheet_navigation"))
        Assert.Equal("New registrations", page.Selected("topic_navigation_market"))
        Assert.Equal("Market volume", page.Text("market_topicheadline"))
        Assert.Equal("Cars registered for the first time.", page.Text("market_questiondescription"))
        ' The six market columns cover 2010 to 2015, one year each.
        Assert.Equal({"Year 2010", "Year 2011", "Year 2012", "Year 2013", "Year 2014", "Year 2015"},
                     Enumerable.Range(1, 6).Select(Function(n) page.Text("market_year" & n)))
        ' The first of years_markets fills column 2: the Number row the unit box, the other the value box.
        Assert.Equal("3173634", page.Entry("market_txt_year2_unit"))
        Assert.Equal("88.5", page.Entry("market_txt_year2_value"))
        ' 2012 has only a "Value" row, so its unit box stays empty. 2010 has no rows, so its value
        ' box is empty too.
        Assert.Equal("86.2", page.Entry("market_txt_year3_value"))
        Assert.Equal("", page.Entry("market_txt_year3_unit"))
        Assert.Equal("", page.Entry("market_txt_year1_value"))
        ' No element of the general market section is rendered on the markets page.
        Assert.DoesNotContain("ctl00_page_gm", page.Html)
    End Sub

    <Fact>
    Public Sub CompetitorCustomerShowsItsTopicsAndSelectsTheFirst()
        Dim page As SitePage = SitePage.Open("default.aspx?db=competitorcustomer")
        Assert.Equal({"Customers", "Competitors"}, page.Items("topic_navigation_cc"))
        Assert.Equal("Customers", page.Selected("topic_navigation_cc"))
        Assert.Equal("Customers", page.Text("cc_topicheadline"))
    End Sub

    <Fact>
    Public Sub MenuRedirectsToTheChosenPageOnTheSameSite()
        ' Every menu target, the current page included, answers with a redirect to an absolute
        ' address under Root. Opening that address shows the target selected in the menu.
        For Each target In {"Markets", "Competitor/Customer", "General Market"}
            Dim db As String = New Dictionary(Of String, String) From {{"Markets", "markets"}, {"Competitor/Customer", "competitorcustomer"}, {"General Market", "generalmarket"}}(target)
            Dim redirect As SitePage = SitePage.Open("default.aspx?db=markets").Click(target)
            Assert.Equal(SitePage.Root & "default.aspx?db=" & db, redirect.RedirectedTo)
            Assert.Equal(target, SitePage.Open("default.aspx?db=" & db).Selected("db_navigation"))
        Next
    End Sub

    <Fact>
    Public Sub AnEmptyCountryLeavesTheControlUnfilled()
        ' The built site is found four folders above the test binaries. A copy of default.aspx is
        ' written there with the Country set to an empty string.
        Dim site As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../build/site/")
        File.WriteAllText(site & "nocountry.aspx", File.ReadAllText(site & "default.aspx").Replace("Country = ""DE""", "Country = """""))
        Dim page As SitePage = SitePage.Open("nocountry.aspx")
        ' With no country set, the currency label is empty, the version list has no options and
        ' the topic bar has no items.
        Assert.Equal("", page.Text("market_currency"))
        Assert.Empty(page.Options("versions"))
        Assert.Empty(page.Items("topic_navigation_gm"))
    End Sub
End Class
