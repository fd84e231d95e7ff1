''' <summary>Topic, question and tab clicks on the General Market page, and its save.</summary>
Public Class GeneralMarketTests
    Inherits SurveyTest

    ''' <summary>
    ''' Returns the work rows of one question_id, earliest year first. The columns come in the order
    ''' the expected arrays in the save tests use, with result stored as text.
    ''' </summary>
    Private Shared Function StoredAnswers(question As Integer) As List(Of Object())
        Return Rows("SELECT assigned_version, region, subregion, country, topic, topic_id, question, question_id, year, result FROM general_market_work WHERE question_id = @p0 ORDER BY year", question)
    End Function

    <Fact>
    Public Sub TopicClickOpensItsFirstQuestion()
        ' A topic click selects the topic's first question. The 2010 box is blank because that
        ' question has no stored 2010 row, while 2011 shows the stored "7.1".
        Dim page As SitePage = SitePage.Open().Click("Labour market")
        Assert.Equal("Unemployment rate (%)", page.Selected("topic_navigation_gm"))
        Assert.Equal("Labour market", page.Text("gm_topicheadline"))
        Assert.Equal("Unemployment rate (%)", page.Text("gm_questionheadline"))
        Assert.Equal("", page.Entry("gm_year1_input"))
        Assert.Equal("7.1", page.Entry("gm_year2_input"))
    End Sub

    <Fact>
    Public Sub QuestionClickOpensThatQuestionWithItsKindOfInput()
        ' Options marks the selected option with "*". The second year's list is compared with the
        ' marks stripped, so only its texts matter there, not which option is chosen.
        Dim page As SitePage = SitePage.Open("default.aspx?db=generalmarket").Click("Is the economy in recession?")
        Assert.Equal("Is the economy in recession?", page.Selected("topic_navigation_gm"))
        Assert.Equal("Is the economy in recession?", page.Text("gm_questionheadline"))
        Assert.Equal("Two quarters of negative growth.", page.Text("gm_questiondescription"))
        Assert.Equal({"Yes", "*No", "Unknown"}, page.Options("gm_year1_input"))
        Assert.Equal({"Yes", "No", "Unknown"}, page.Options("gm_year2_input").Select(Function(o) o.TrimStart("*"c)))
        ' A question after a topic click, then the topic again.
        page = page.Click("Unemployment rate (%)").Click("Macroeconomy")
        ' After a question under another topic, clicking Macroeconomy opens its first question
        ' again, and the entries reload from that question's rows (2010 gives "3.6").
        Assert.Equal("GDP growth (%)", page.Text("gm_questionheadline"))
        Assert.Equal("3.6", page.Entry("gm_year1_input"))
    End Sub

    <Fact>
    Public Sub TabClickLoadsTheSheetAndOpensItsFirstQuestion()
        ' Items lists the bar depth-first, so the topic comes first, followed by its two
        ' questions.
        Dim page As SitePage = SitePage.Open().Click("Regulation")
        Assert.Equal("Regulation", page.Selected("sheet_navigation"))
        Assert.Equal({"Import rules", "Import duty on vehicles (%)", "Type approval required?"}, page.Items("topic_navigation_gm"))
        Assert.Equal("Import duty on vehicles (%)", page.Selected("topic_navigation_gm"))
        Assert.Equal("Import rules", page.Text("gm_topicheadline"))
        Assert.Equal("Import duty on vehicles (%)", page.Text("gm_questionheadline"))
        Assert.Equal("", page.Entry("gm_year1_input"))
        ' The tab, and a version picked before a click, stay selected on the postbacks that follow.
        Assert.Equal("Regulation", page.Click("Type approval required?").Selected("sheet_navigation"))
        ' "0" is the first tab's index, as RenderLink writes it. "versions" is changed to option
        ' index 1, which PageTests shows is "MST 2010". The topics then come from that version's
        ' sheet.
        page = SitePage.Open().Post(SitePage.Prefix & "sheet_navigation", "0", Changes("versions", "1"))
        Assert.Equal("MST 2010", page.Entry("versions"))
        Assert.Equal({"Economy 2010", "GDP growth 2010 (%)"}, page.Items("topic_navigation_gm"))
    End Sub

    <Fact>
    Public Sub SaveStoresBothYearsAndReopeningShowsThem()
        Dim page As SitePage = SitePage.Open().Click("Regulation")
        ' Both year boxes are posted at once. Question 4 then holds one row per year, 2010 → "10"
        ' and 2011 → "12.5", carrying the page's country and topic with topic_id 3.
        page = page.Save("gm_save", Changes("gm_year1_input", "10", "gm_year2_input", "12.5"))
        Assert.Equal({New Object() {Version, "Europe", "Western Europe", "Germany", "Import rules", 3, "Import duty on vehicles (%)", 4, 2010, "10"},
                      New Object() {Version, "Europe", "Western Europe", "Germany", "Import rules", 3, "Import duty on vehicles (%)", 4, 2011, "12.5"}}, StoredAnswers(4))
        ' Clicking away and back shows the values come from the stored rows, not from the last
        ' post.
        page = page.Click("Type approval required?").Click("Import duty on vehicles (%)")
        Assert.Equal("10", page.Entry("gm_year1_input"))
        Assert.Equal("12.5", page.Entry("gm_year2_input"))
    End Sub

    <Fact>
    Public Sub SaveUpdatesDeletesOrWritesNothingByTheStoredRowAndTheEntry()
        ' GDP growth holds a row for both years: one is changed, the other blanked.
        Dim id2011 As Object = Rows("SELECT id FROM general_market_work WHERE question_id = 1 AND year = 2011")(0)(0)
        ' GDP growth has rows for both years. A blank 2010 entry deletes its row, and "2.9"
        ' updates the 2011 row in place, so it keeps its id.
        Dim page As SitePage = SitePage.Open().Save("gm_save", Changes("gm_year1_input", "", "gm_year2_input", "2.9"))
        Dim stored As List(Of Object()) = Rows("SELECT id, year, result FROM general_market_work WHERE question_id = 1")
        Assert.Equal({New Object() {id2011, 2011, "2.9"}}, stored)
        ' Unemployment has no 2010 row: a blank entry there writes nothing.
        page.Click("Unemployment rate (%)").Save("gm_save", Changes("gm_year1_input", " ", "gm_year2_input", "7.1"))
        ' A whitespace-only entry counts as blank. With no 2010 row to delete, only the unchanged
        ' 2011 row remains.
        Assert.Equal({New Object() {2011, "7.1"}}, Rows("SELECT year, result FROM general_market_work WHERE question_id = 3"))
    End Sub

    <Fact>
    Public Sub SaveStoresTheChosenOptionOfADropdownQuestion()
        Dim page As SitePage = SitePage.Open().Click("Is the economy in recession?")
        ' The drop-downs post option indexes. Index 0 stores "Yes" and index 2 stores "Unknown",
        ' so the option text is stored rather than the index.
        page = page.Save("gm_save", Changes("gm_year1_input", "0", "gm_year2_input", "2"))
        Assert.Equal({"Yes", "Unknown"}, StoredAnswers(2).Select(Function(r) r(9)))
        ' A fresh open marks the stored texts as selected, one per year.
        page = SitePage.Open().Click("Is the economy in recession?")
        Assert.Equal({"*Yes", "No", "Unknown"}, page.Options("gm_year1_input"))
        Assert.Equal({"Yes", "No", "*Unknown"}, page.Options("gm_year2_input"))
    End Sub
End Class
