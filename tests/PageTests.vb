Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization

''' <summary>The Physiotherapy Requests page, served, used over HTTP as a browser uses it.</summary>
Public Class PageTests
    ' Hospital H1 has two physiotherapists and three doctors; patient 000123 has requests from two
    ' doctors, P77 one; R4 is scheduled past the page's first week.
    Private Const Rows As String =
        "INSERT INTO PATIENT VALUES ('000123', 'JOHN SMITH'), ('P77', 'MARY JONES'), ('P88', 'SEAN O''BRIEN');" &
        "INSERT INTO DOCTOR VALUES ('D1', 'DR ALAN GRANT', 'H1', 'N'), ('D2', 'DR ELLIE SATTLER', 'H1', 'N'), ('D3', 'DR ALICE HALL', 'H1', 'N')," &
        " ('D4', 'DR ALBERT WHO', 'H2', 'N'), ('P1', 'ZOE PHYSIO', 'H1', 'Y'), ('P2', 'ADAM PHYSIO', 'H1', 'Y'), ('P3', 'OTHER PHYSIO', 'H2', 'Y');" &
        "INSERT INTO PROCEDURES VALUES ('PR1', 'ULTRASOUND'), ('PR2', 'MASSAGE');" &
        "INSERT INTO PHYSIOTHERAPY VALUES ('R1', '000123', 'I', 'D1', CURRENT_DATE - 3, 'P1'), ('R2', 'P77', 'O', 'D2', CURRENT_DATE - 1, NULL)," &
        " ('R3', '000123', 'I', 'D2', CURRENT_DATE - 2, NULL), ('R4', 'P88', 'O', 'D3', CURRENT_DATE - 4, 'P2');" &
        "INSERT INTO Physiotherapy_Procedure VALUES ('R1', 'PR1', CURRENT_DATE + 1), ('R1', 'PR2', CURRENT_DATE + 2), ('R2', 'PR1', CURRENT_DATE)," &
        " ('R3', 'PR1', CURRENT_DATE + 5), ('R4', 'PR2', CURRENT_DATE + 30);"

    ''' <summary>
    ''' Each test gets a new instance and so a new cookie container, which means every test starts
    ''' without a session and has to sign in itself.
    ''' </summary>
    Private ReadOnly browser As New Browser

    Public Sub New()
        ' Load empties all five tables before inserting Rows, so each test sees exactly these
        ' rows, whatever an earlier test left behind.
        Database.Load(Rows)
    End Sub

    ''' <summary>
    ''' The page's date format; for example, Day(-3) is R1's request date and Day(7) is the default
    ''' to date.
    ''' </summary>
    Private Shared Function Day(ByVal offset As Integer) As String
        Return DateTime.Today.AddDays(offset).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    Private Function Input(ByVal name As String) As String
        ' The pattern needs name to be the first attribute after "<input ". An input that isn't
        ' there gives an empty string, not an error.
        Return Browser.Attribute(Regex.Match(browser.Page, "<input name=""" & name & """[^>]*>").Value, "value")
    End Function

    <Fact>
    Public Sub OpeningSignedInShowsPhysiotherapistsDatesAndTheWeeksRequestsGrouped()
        browser.SignIn("H1")

        Assert.Equal(Browser.PagePath, browser.Address.AbsolutePath)
        Dim options As String() = Regex.Matches(Regex.Match(browser.Page, "<select name=""DrpPhyDoctor"".*?</select>", RegexOptions.Singleline).Value, "<option[^>]*>([^<]*)</option>").
            Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray()
        ' P3 belongs to H2, so only H1's two physiotherapists follow the placeholder, sorted by
        ' name.
        Assert.Equal({"--Select--", "ADAM PHYSIO", "ZOE PHYSIO"}, options)
        Assert.Equal(Day(0), Input("txtFdate"))
        Assert.Equal(Day(7), Input("txtTdate"))
        ' Each request is a header row followed by one row per procedure, newest request first. R4
        ' is missing because its only procedure falls after the default to date. Column 7 of a
        ' procedure row is the pending days: 1 for R2 and 2 for R3.
        Dim expected As String()() = {
            New String() {"3", "P77", "MARY JONES", "OP", "Dr Ellie Sattler", Day(-1), "", "", "", ""},
            New String() {"", "", "", "", "", "", "", "1", "ULTRASOUND", ""},
            New String() {"2", "000123", "JOHN SMITH", "IP", "Dr Ellie Sattler", Day(-2), "", "", "", ""},
            New String() {"", "", "", "", "", "", "", "2", "ULTRASOUND", ""},
            New String() {"1", "000123", "JOHN SMITH", "IP", "Dr Alan Grant", Day(-3), "Zoe Physio", "", "", ""}}
        Dim grid As List(Of String()) = browser.GridRows()
        ' Three header rows plus R2's one, R3's one and R1's two procedure rows.
        Assert.Equal(7, grid.Count)
        For i As Integer = 0 To expected.Length - 1
            Assert.Equal(expected(i), grid(i))
        Next
        ' The order of R1's two procedure rows is not asserted, so both sides are sorted.
        Assert.Equal({"ULTRASOUND", "MASSAGE"}.OrderBy(Function(s) s), grid.Skip(5).Select(Function(r) r(8)).OrderBy(Function(s) s))
        ' One appointment button per procedure row.
        Assert.Equal(4, Regex.Matches(browser.Page, "BtnAppoinment""").Count)
    End Sub

    <Fact>
    Public Sub OpeningWithoutSigningInLandsOnTheSignInStandIn()
        browser.Open(Browser.PagePath)

        Assert.Equal("/SignIn.ashx", browser.Address.AbsolutePath)
        ' HttpUtility.UrlEncode writes lowercase hex escapes (%2f) and Uri.EscapeDataString
        ' uppercase ones (%2F), so the comparison ignores case.
        Assert.Contains("ReturnUrl=" & Uri.EscapeDataString(Browser.PagePath), browser.Address.Query, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("name=""HoCode""", browser.Page)
    End Sub

    <Fact>
    Public Sub SearchNarrowsByEachCriterion()
        browser.SignIn("H1")

        ' Every criterion points at R1 only. "123" should come back as the stored "000123",
        ' because both sides match once leading zeros are trimmed.
        browser.PostBack("btnSearch", "", "DrpType", "I", "txtPtName", "john", "txtPtNo", "123", "txtDoctor", "alan", "DrpPhyDoctor", "P1")

        Assert.Equal("000123", Input("txtPtNo"))
        Dim grid As List(Of String()) = browser.GridRows()
        Assert.Equal(3, grid.Count)
        ' Take(7) leaves out the header row's three empty trailing cells.
        Assert.Equal({"1", "000123", "JOHN SMITH", "IP", "Dr Alan Grant", Day(-3), "Zoe Physio"}, grid(0).Take(7))
        Assert.Equal({"3", "3"}, grid.Skip(1).Select(Function(r) r(7)))

        ' An apostrophe in the name must still find the patient, and "0" means any
        ' physiotherapist. Moving the to date to Day(30) brings in R4's procedure, which is
        ' scheduled exactly 30 days ahead.
        browser.PostBack("btnSearch", "", "DrpType", "O", "txtPtName", "o'brien", "txtPtNo", "", "txtDoctor", "", "DrpPhyDoctor", "0", "txtTdate", Day(30))

        grid = browser.GridRows()
        Assert.Equal(2, grid.Count)
        Assert.Equal({"1", "P88", "SEAN O'BRIEN", "OP", "Dr Alice Hall", Day(-4), "Adam Physio"}, grid(0).Take(7))
        Assert.Equal("MASSAGE", grid(1)(8))
    End Sub

    <Fact>
    Public Sub ClearPutsBackTheCriteriaAndEmptiesTheGrid()
        browser.SignIn("H1")
        browser.PostBack("btnSearch", "", "DrpType", "O", "txtPtName", "MARY", "txtPtNo", "P77", "txtDoctor", "ELLIE", "DrpPhyDoctor", "P2", "txtFdate", Day(-5))

        browser.PostBack("btnClear", "")

        Dim form As Dictionary(Of String, String) = browser.Fields()
        ' The defaults: type "A", empty texts, today to a week ahead, and "0" for the
        ' physiotherapist.
        Assert.Equal({"A", "", "", Day(0), Day(7), "", "0"}, {form("DrpType"), form("txtPtName"), form("txtPtNo"), form("txtFdate"), form("txtTdate"), form("txtDoctor"), form("DrpPhyDoctor")})
        Assert.Empty(browser.GridRows())
        ' Not merely empty: the grid must be gone from the body altogether.
        Assert.DoesNotContain("grdPendingList", browser.Page.Substring(browser.Page.IndexOf("<body>")))
    End Sub

    <Fact>
    Public Sub PagerShowsTheNextPageOfTheSameSearch()
        browser.SignIn("H1")
        ' With hidHeight at 2, the first page is expected to hold only R2's header and its
        ' procedure row.
        browser.PostBack("btnSearch", "", "hidHeight", "2")
        Assert.Equal(2, browser.GridRows().Count)
        Assert.Contains("Page$2", browser.Page)

        ' This is what the pager link's __doPostBack sends.
        browser.PostBack("grdPendingList", "Page$2")

        Dim grid As List(Of String()) = browser.GridRows()
        Assert.Equal({"2", "000123"}, grid(0).Take(2))
        Assert.Equal("ULTRASOUND", grid(1)(8))
    End Sub

    <Fact>
    Public Sub SearchTellsWhatIsWrongWithTheCriteria()
        browser.SignIn("H1")
        ' Each case gives a field, a bad value and the message expected. The to-date case uses a
        ' day February lacks, and equal dates count as wrong because from must be strictly
        ' earlier.
        Dim cases As String()() = {
            New String() {"txtFdate", "31/12/20x", "ShowError('Error','Invalid From Date')"},
            New String() {"txtTdate", "31/02/2026", "ShowError('Error','Invalid To Date')"},
            New String() {"txtTdate", Day(0), "ShowError('Warning','From date should be less than to date ')"},
            New String() {"txtTdate", "", "ShowError('Warning','Must enter to date')"},
            New String() {"txtFdate", "", "ShowError('Warning','Must enter from date')"}}
        For Each c As String() In cases
            ' Both dates are reset to valid values first, and the case's field then overrides one
            ' of them, so exactly one thing is wrong.
            browser.PostBack("btnSearch", "", "txtFdate", Day(0), "txtTdate", Day(7), c(0), c(1))
            Assert.Contains(c(2), browser.Page)
        Next

        browser.PostBack("btnSearch", "", "txtFdate", "", "txtTdate", "")
        Assert.Contains("ShowError('Warning','Please select any searching criteria')", browser.Page)

        ' From here on the postbacks are partial, and the answer comes back in the pipe-separated
        ' delta format.
        browser.UpdatePanel = "UpdatePanel1"
        browser.PostBack("btnSearch", "", "txtFdate", Day(0), "txtTdate", Day(7), "txtPtName", "NOBODY")
        ' RunScript with onLoad wraps the script, then appends ";" and a line feed. That gives
        ' exactly the expected text, with the error registered before the date picker script.
        Dim startup As String = String.Concat(Regex.Matches(browser.Page, "\|scriptStartupBlock\|ScriptContentNoTags\|([^|]*)\|").Cast(Of Match).Select(Function(m) m.Groups(1).Value))
        Assert.Equal("$(function () {" & vbLf & "ShowError('Warning','No requests found');" & vbLf & "});" & vbLf &
            "$(function () {" & vbLf & "DatePickerDesign();" & vbLf & "});" & vbLf, startup)
        Assert.Contains("No records found.", Regex.Match(browser.Page, "\|updatePanel\|updTable\|.*", RegexOptions.Singleline).Value)
    End Sub

    <Fact>
    Public Sub LoadAjaxListsTheHospitalsMatchingDoctorsHighlighted()
        browser.SignIn("H1")

        ' A page method's return value arrives wrapped in a JSON object under "d".
        Dim answer = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(browser.PostJson(Browser.PagePath & "/LoadAjax", "{""paramData"":{""sFilter"":""al""}}"))

        ' Every occurrence of the filter is highlighted, whatever its case. D4 contains "AL" but
        ' belongs to H2, so it is left out.
        Assert.Equal("<Ul>" & vbLf &
            "<li><a href=""javascript:InsertDoctor('DR ALAN GRANT','D1');"">DR <span style='color:red'>AL</span>AN GRANT</a></li>" & vbLf &
            "<li><a href=""javascript:InsertDoctor('DR ALICE HALL','D3');"">DR <span style='color:red'>AL</span>ICE H<span style='color:red'>AL</span>L</a></li>" & vbLf &
            "</Ul>" & vbLf, answer("d").Replace(vbCrLf, vbLf))
    End Sub

    <Fact>
    Public Sub CopyAsksTheMainWindowForAppointments()
        browser.SignIn("H1")
        ' Picks the appointment image button of R2's procedure row by its data-PhyCode.
        Dim button As String = Regex.Match(browser.Page, "name=""([^""]*BtnAppoinment)""[^>]*data-PhyCode=""R2""").Groups(1).Value

        ' A browser posts an image button click as name.x and name.y with no event target.
        browser.PostBack("", "", button & ".x", "4", button & ".y", "4")

        ' The page is expected to sit in a frame and have its parent open the appointments menu.
        Assert.Contains("window.parent.$('#mnuAppointments').click();", browser.Page)
    End Sub
End Class
