Imports System.IO
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each test starts from the sample's stored answers.</summary>
Public MustInherit Class SurveyTest
    Protected Const Version As String = "MST 2011"

    ''' <summary>
    ''' Clears both work tables before replaying the sample inserts, so every test instance starts
    ''' from the same rows rather than piling up duplicates.
    ''' </summary>
    Protected Sub New()
        Execute("DELETE FROM general_market_work")
        Execute("DELETE FROM market_survey_work")
        Dim sample As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/site/sample.sql"))
        ' Each match runs from INSERT INTO to the first following semicolon, and only inserts into
        ' the two work tables are replayed.
        For Each insert As Match In Regex.Matches(sample, "INSERT INTO (general_market_work|market_survey_work)[^;]*;")
            Execute(insert.Value)
        Next
    End Sub

    ''' <summary>
    ''' Takes alternating name and value arguments, so Changes("a","1","b","2") maps Prefix&amp;"a"
    ''' to "1" and Prefix&amp;"b" to "2". An odd count indexes past the array. A repeated name keeps
    ''' its last value.
    ''' </summary>
    Protected Shared Function Changes(ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            result(SitePage.Prefix & pairs(i)) = pairs(i + 1)
        Next
        Return result
    End Function
End Class
