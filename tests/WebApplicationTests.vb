Imports System.Net
Imports System.ServiceModel
Imports System.Web.Script.Serialization
Imports AutoCompleteBindingProblem
Imports Xunit

''' <summary>
''' Runs against the web application that start.sh serves on loopback.
''' </summary>
Public Class WebApplicationTests

    ''' <summary>
    ''' The PORT environment variable overrides the default port 8080, and the URL ends in "/" so
    ''' page and service paths can be appended directly.
    ''' </summary>
    Private ReadOnly BaseUrl As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080") & "/ValbeLix/"

    Private Function PostJson(ByVal Method As String, ByVal Body As String) As Object
        Using Client As New WebClient()
            ' The JSON content type makes the script service answer in JSON instead of SOAP XML.
            Client.Headers(HttpRequestHeader.ContentType) = "application/json; charset=utf-8"
            ' The script service wraps each result in a "d" property, so only that value is
            ' returned.
            Return New JavaScriptSerializer().DeserializeObject(Client.UploadString(BaseUrl & "SemanticStyledTextForPasting.asmx/" & Method, Body))("d")
        End Using
    End Function

    Private Function GetSemanticPasteOptions(ByVal StartsWithText As String) As String()
        ' The third member takes its name from the variable, so the JSON keys match the service
        ' parameters SemanticCommunityNo, SpeechCommunityNo and StartsWithText.
        Dim Options As Object() = PostJson("GetSemanticPasteOptions", New JavaScriptSerializer().Serialize(New With {.SemanticCommunityNo = 1, .SpeechCommunityNo = 1, StartsWithText}))
        ' Each returned item is an object whose "o" field holds the option's display text.
        Return Options.Select(Function(Item) CStr(Item("o"))).ToArray()
    End Function

    <Fact>
    Public Sub HelloWorldAnswersScriptCallers()
        Assert.Equal("Text from 'Hello World'.", PostJson("HelloWorld", "{}"))
    End Sub

    <Fact>
    Public Sub SoapClientReachesTheService()
        Dim Client As New SemanticStyledTextForPasting.SemanticStyledTextForPastingSoapClient(New BasicHttpBinding(), New EndpointAddress(BaseUrl & "SemanticStyledTextForPasting.asmx"))
        Assert.Equal("Text from 'Hello World'.", Client.HelloWorld())
        ' The text must reach the service: unbound, it would match every option, which SOAP cannot carry.
        Assert.Equal("", Client.GetSemanticPasteOptions(1, 1, "xyz"))
        Client.Close()
    End Sub

    <Fact>
    Public Sub GetSemanticPasteOptionsAnswersMatchingOptionsSorted()
        ' Matching is not limited to the start of the whole option: "con" also finds "general
        ' concept" and "individual concept", and the list comes back in alphabetical order.
        Assert.Equal({"concept     meaning     ISO 1087", "general concept     meaning     ISO 1087", "individual concept     meaning     ISO1087"}, GetSemanticPasteOptions("con"))
        Assert.Equal({"general concept     meaning     ISO 1087"}, GetSemanticPasteOptions("general"))
    End Sub

    <Fact>
    Public Sub GetSemanticPasteOptionsAnswersEmptyListWhenNothingMatches()
        Assert.Empty(GetSemanticPasteOptions("xyz"))
        ' Text containing a single quote must still produce an empty list rather than a fault.
        Assert.Empty(GetSemanticPasteOptions("it's"))
    End Sub

    <Fact>
    Public Sub DefinitionPageReferencesTheServiceProxy()
        Dim Page As String = New WebClient().DownloadString(BaseUrl & "Definition.aspx")
        Assert.Contains("id=""form1""", Page)
        ' The "/js" suffix is the generated JavaScript proxy for the service, which the page needs
        ' to call it from script.
        Assert.Contains("SemanticStyledTextForPasting.asmx/js", Page)
    End Sub

End Class
