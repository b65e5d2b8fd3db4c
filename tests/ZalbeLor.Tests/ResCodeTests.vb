Public Class ResCodeTests

    ''' <summary>
    ''' DorreRen's ReinstatePrompt, DoNotShowAgain and DoNotShowAgainAndRemember read these ids.
    ''' </summary>
    <Theory>
    <InlineData("ReinstatePrompt")>
    <InlineData("DoNotShowAgain")>
    <InlineData("DoNotShowAgainAndRemember")>
    Public Sub GetResourceStringGivesATextForEachIdDorreRenAsksFor(ByVal sIdentifier As String)
        Assert.False(String.IsNullOrEmpty(ResCode.GetResourceString(sIdentifier)))
    End Sub

End Class
