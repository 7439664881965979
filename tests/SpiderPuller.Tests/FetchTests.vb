Imports SpiderPuller.SEOBase

''' <summary>
''' Calls each engine fetcher twice on the same instance and counts the events it raises. A fetcher
''' that answered a call twice, or kept answering for an earlier call, would fail here.
''' </summary>
Public Class FetchTests

    <Fact>
    Public Sub AReusedEngineFetcherAnswersEachCallOnceAndTheSandboxLimitsOnlyDirectSuggestions()
        Ui.Run(Sub()
                   Dim Answers As Integer
                   Dim Similar As ArrayList = Nothing
                   Dim Google As New GoogleFetch, Yahoo As New YahooFetch, MSN As New MSNFetch, Overture As New OvertureFetch, Sandbox As New SandBoxFetch
                   AddHandler Google.Results, Sub(k, c, l) Answers += 1
                   AddHandler Yahoo.Results, Sub(k, c, l) Answers += 1
                   AddHandler MSN.Results, Sub(k, c, l) Answers += 1
                   AddHandler Overture.KeywordList, Sub(k, l) Answers += 1
                   AddHandler Sandbox.KeywordList, Sub(l, s)
                                                       Answers += 1
                                                       Similar = s
                                                   End Sub
                   For Each Ask As Action In {Sub() Google.GetResults("seeds"), Sub() Yahoo.GetResults("seeds"), Sub() MSN.GetResults("seeds"), Sub() Overture.GetSuggestions("herb"), Sub() Sandbox.GetSuggestions("herb", 1)}
                       For Each Turn As Integer In {1, 2}
                           Answers = 0
                           Ask()
                           ' Answers is reset before each call. Once the first answer arrives, the
                           ' count must be exactly one.
                           Ui.Await(Function() Answers > 0)
                           Assert.Equal(1, Answers)
                       Next
                   Next
                   ' The sandbox limit of 1 constrains only the direct suggestions. Both similar
                   ' keywords still arrive in the second list of the last answer.
                   Assert.Equal(New String() {"seeds", "home"}, Similar.Cast(Of String).ToArray())
               End Sub)
    End Sub

End Class
