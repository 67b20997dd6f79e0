' Drives the page through the running host (start.sh) as a browser does, on tests/data.sql.
Public Class PageTests
    Const Url As String = "http://127.0.0.1:8080/SelContacteHR.aspx"
    ''' <summary>
    ''' The Windows temp path is appended as plain text after the run directory, so the basket is
    ''' sought as a file named that way inside run.
    ''' </summary>
    ReadOnly BasketFile As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../run")) & "/C:\WINDOWS\Temp\-CustContact.xml"

    Private Shared Function Open() As String
        Using wc As New WebClient
            Return wc.DownloadString(Url)
        End Using
    End Function

    ' Posts the page back with its hidden fields, the given values and, for an AutoPostBack, the event target.
    Private Shared Function Post(ByVal page As String, ByVal target As String, ByVal ParamArray fields As String()) As String
        Dim form As New NameValueCollection
        ' Only hidden inputs rendered with the attributes in exactly this order (type, name, id,
        ' value) are picked up. Values are HTML-decoded so ViewState goes back as the page issued
        ' it.
        For Each m As Match In Regex.Matches(page, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]+"" value=""([^""]*)""")
            form(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        ' An empty target stands for a button click, which the button's own name/value pair in
        ' fields then announces.
        form("__EVENTTARGET") = target
        ' Fields come as name/value pairs, so an odd count makes fields(i + 1) run past the end. A
        ' pair overwrites any hidden field of the same name.
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Using wc As New WebClient
            Return Encoding.UTF8.GetString(wc.UploadValues(Url, form))
        End Using
    End Function

    Private Shared Function Items(ByVal page As String, ByVal list As String) As String()
        ' Returns list item captions in render order, taken from the labels whose for attribute is
        ' the list id plus an index.
        Return Regex.Matches(page, "<label for=""" & list & "_\d+"">([^<]*)</label>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    Private Shared Function Ticked(ByVal page As String, ByVal list As String) As String()
        ' Returns the values of ticked items, relying on checked being rendered before value in
        ' each input tag.
        Return Regex.Matches(page, "<input id=""" & list & "_\d+""[^>]*checked=""checked"" value=""([^""]*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    Private Shared Function ErrMsg(ByVal page As String) As String
        ' Yields an empty string when the label is blank or absent.
        Return Regex.Match(page, "<span id=""lblErrMsg""[^>]*>([^<]*)</span>").Groups(1).Value
    End Function

    ' Join dates are posted only once YES has shown them, as in a browser.
    Private Shared Function Refresh(ByVal page As String, ByVal ParamArray fields As String()) As String
        ' Contains tests every posted value, so any field equal to YES triggers the extra RdBut
        ' postback first.
        If fields.Contains("YES") Then page = Post(page, "RdBut$0", "RdBut", "YES")
        Return Post(page, "", {"btnRefresh2", "Refresh"}.Concat(fields).ToArray())
    End Function

    ''' <summary>
    ''' Index 0 is KL and index 1 is PENANG, matching the branch order asserted at open.
    ''' </summary>
    Private Shared ReadOnly BothBranches As String() = {"chkBranch$0", "KL", "chkBranch$1", "PENANG"}

    <Fact>
    Public Sub OpenFillsLiveBranchesAndRacesInCapitals()
        Dim page = Open()
        Assert.Equal({"KL", "PENANG"}, Items(page, "chkBranch"))
        Assert.Equal({"CHINESE", "MALAY"}, Items(page, "chkRace"))
    End Sub

    <Fact>
    Public Sub AllBoxesTickAndClearBranchesAndRaces()
        Dim page = Post(Open(), "chkBranchAll$0", "chkBranchAll$0", "All")
        Assert.Equal({"KL", "PENANG"}, Ticked(page, "chkBranch"))
        ' Posting the All box's target without its value unticks it, and the branches clear even
        ' though both are posted ticked.
        Assert.Empty(Ticked(Post(page, "chkBranchAll$0", BothBranches), "chkBranch"))
        Assert.Equal({"CHINESE", "MALAY"}, Ticked(Post(Open(), "chkRaceAll$0", "chkRaceAll$0", "All"), "chkRace"))
    End Sub

    <Fact>
    Public Sub JoinDateChoiceShowsJoinDatesForYesOnly()
        Dim page = Open()
        Assert.DoesNotContain("id=""txtJoinDateFrm""", page)
        page = Post(page, "RdBut$0", "RdBut", "YES")
        Assert.Contains("id=""txtJoinDateFrm""", page)
        Assert.Contains("id=""txtJoinDateTo""", page)
        ' Choosing BOTH hides the join date boxes again.
        Assert.DoesNotContain("id=""txtJoinDateTo""", Post(page, "RdBut$2", "RdBut", "BOTH"))
    End Sub

    <Fact>
    Public Sub RefreshListsPhoneNumbersOfTwelveOrWithSlashAndLocksFilters()
        Dim page = Refresh(Open(), BothBranches)
        ' C003, C005 and C006 are missing here. By the test's name, their numbers are neither
        ' twelve long nor joined by a slash. Each caption reads "number  ( name - code )".
        Assert.Equal({"601234567890  ( Ali - C001 )", "60123456789/60198765432  ( Tan - C002 )", "601234567893  ( Wong - C004 )", "601234567897  ( Raju - C007 )"}, Items(page, "chkCust"))
        Assert.Matches("<input id=""chkBranch_0""[^>]*disabled", page)
        Assert.Matches("<input type=""submit"" name=""btnRefresh2""[^>]*disabled", page)
    End Sub

    <Fact>
    Public Sub BackUnlocksFiltersAndClearsCustomers()
        ' Back is sent as a button click with no event target.
        Dim page = Post(Refresh(Open(), BothBranches), "", "btnBack2", "Back")
        Assert.Empty(Items(page, "chkCust"))
        Assert.DoesNotMatch("<input id=""chkBranch_0""[^>]*disabled", page)
        Assert.DoesNotMatch("<input type=""submit"" name=""btnRefresh2""[^>]*disabled", page)
    End Sub

    <Fact>
    Public Sub AllCustomersTicksEveryListedCustomer()
        ' The posted "on" is the value a single CheckBox sends when ticked.
        Dim page = Post(Refresh(Open(), BothBranches), "chkAllCust", "chkAllCust", "on")
        Assert.Equal({"C001", "C002", "C004", "C007"}, Ticked(page, "chkCust"))
    End Sub

    <Fact>
    Public Sub AddWritesTickedCustomersToBasketAndClosesWindow()
        ' Deleting first means a basket read later can only have been written by this run.
        File.Delete(BasketFile)
        ' Indexes 1 and 2 are the second and third listed customers, C002 and C004 in the order
        ' asserted above.
        Dim page = Post(Refresh(Open(), BothBranches), "", "btnAdd", "Add", "chkCust$1", "C002", "chkCust$2", "C004")
        Assert.Contains("<SCRIPT LANGUAGE=javascript>window.opener.document.forms(0).submit();self.close();</SCRIPT>", page)
        Dim basket As New Data.DataSet
        Using reader As New StreamReader(BasketFile)
            basket.ReadXml(reader)
        End Using
        ' The slash-joined number is stored whole as one ContactNo.
        Assert.Equal({"C002=60123456789/60198765432", "C004=601234567893"}, basket.Tables(0).Rows.Cast(Of Data.DataRow)().Select(Function(r) r("RecipientId") & "=" & r("ContactNo")).ToArray())
    End Sub

    <Fact>
    Public Sub AddWithNothingTickedAsksForSelection()
        File.Delete(BasketFile)
        Dim page = Post(Refresh(Open(), BothBranches), "", "btnAdd", "Add")
        Assert.Equal("Please select contact no first!", ErrMsg(page))
        Assert.DoesNotContain("self.close()", page)
        Assert.False(File.Exists(BasketFile))
    End Sub

    <Theory>
    <InlineData("Please select branch first!", "txtBrithDateFrm", "")>
    <InlineData("Please key in valid brith date from first!", "txtBrithDateFrm", "1980-13-45", "txtBrithDateTo", "1990-01-01", "chkBranch$0", "KL")>
    <InlineData("Please select brith date to first!", "txtBrithDateFrm", "1980-01-01", "chkBranch$0", "KL")>
    <InlineData("Please select brith date from first!", "txtBrithDateTo", "1980-01-01", "chkBranch$0", "KL")>
    <InlineData("Brith Date :Date From cannot more than Date To!", "txtBrithDateFrm", "1990-01-01", "txtBrithDateTo", "1980-01-01", "chkBranch$0", "KL")>
    <InlineData("Please key in valid join date to first!", "RdBut", "YES", "txtJoinDateFrm", "2020-01-01", "chkBranch$0", "KL")>
    <InlineData("Join Date :Date From cannot more than Date To!", "RdBut", "YES", "txtJoinDateFrm", "2021-01-01", "txtJoinDateTo", "2020-01-01", "chkBranch$0", "KL")>
    <InlineData("No data found on the selection!", "txtBrithDateFrm", "2000-01-01", "txtBrithDateTo", "2001-01-01", "chkBranch$0", "KL")>
    Public Sub RefreshSaysWhyNothingIsListed(ByVal message As String, ByVal ParamArray fields As String())
        ' In each case the first value is the expected message and the rest are name/value pairs.
        ' The first case has no branch ticked and gets the branch message despite a blank birth
        ' date.
        Dim page = Refresh(Open(), fields)
        Assert.Equal(message, ErrMsg(page))
        Assert.Empty(Items(page, "chkCust"))
    End Sub

    <Theory>
    <InlineData("C002 C007", "chkBranch$1", "PENANG")>
    <InlineData("C001 C007", "RdButCustCategory", "Member", "chkBranch$0", "KL", "chkBranch$1", "PENANG")>
    <InlineData("C001", "chkRace$1", "MALAY", "chkBranch$0", "KL", "chkBranch$1", "PENANG")>
    <InlineData("C001 C002", "txtBrithDateFrm", "1980-05-01", "txtBrithDateTo", "1990-07-20", "chkBranch$0", "KL", "chkBranch$1", "PENANG")>
    <InlineData("C001 C002", "RdBut", "YES", "txtJoinDateFrm", "2020-01-15", "txtJoinDateTo", "2021-06-01", "chkBranch$0", "KL", "chkBranch$1", "PENANG")>
    Public Sub RefreshFiltersCustomers(ByVal codes As String, ByVal ParamArray fields As String())
        Dim page = Refresh(Open(), fields)
        ' Codes are read from the chkCust value attributes and joined by spaces, so both order and
        ' count must match.
        Assert.Equal(codes, String.Join(" ", Regex.Matches(page, "<input id=""chkCust_\d+""[^>]* value=""([^""]*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value)))
    End Sub
End Class
