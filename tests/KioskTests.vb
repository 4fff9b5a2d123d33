Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports Xunit

' Runs against the site that test.sh starts on 127.0.0.1:8080, where display 1 of hospital 01 is registered at 127.0.0.1.
Public Class KioskTests

    Private Const PageUrl As String = "http://127.0.0.1:8080/TV/TVPharmacyBilling.aspx"
    ''' <summary>
    ''' Hospital 01 renders this bolded prompt, while hospital 02 renders PlainPrompt. PlainPrompt
    ''' covers the whole span, so its attribute order and &lt;br /&gt; must match exactly.
    ''' </summary>
    Private Const BilingualPrompt As String = "<b>Touch here for token</b>"
    Private Const PlainPrompt As String = "<span id=""clickdiv"" class=""KioskNote"">Touch here for token<br /></span>"
    ''' <summary>
    ''' BaseDirectory ends in a separator. Four "../" steps climb from the test output folder
    ''' (tests/bin/&lt;config&gt;/&lt;framework&gt;/) to the folder above tests, then into src.
    ''' </summary>
    Private Shared ReadOnly SiteRoot As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../src"))
    Private Shared ReadOnly MessagesFile As String = Path.Combine(SiteRoot, "TV", "html", "PharmacyBillingMesage.xml")

    ' A kiosk with a session of its own.
    Private Shared Function NewKiosk() As HttpClient
        ' Each client has its own cookie container and so its own session. Tests that reuse one
        ' client share that session across requests.
        Return New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    End Function

    ' The verificationcode of user ADM1 at a hospital, made as the README makes it.
    Private Shared Function Url(ou As String, Optional hospital As String = "01", Optional extra As String = "") As String
        Using des = TripleDES.Create()
            Dim hash = MD5.HashData(Encoding.UTF8.GetBytes("A"))
            ' The 16-byte hash plus its first 8 bytes gives a 24-byte key. TripleDES treats it the
            ' same as the 16-byte key GetDecriptData sets, so the page can decrypt "ADM1" followed
            ' by the hospital code, for example "ADM101".
            des.Key = hash.Concat(hash.Take(8)).ToArray()
            Dim code = Convert.ToBase64String(des.EncryptEcb(Encoding.UTF8.GetBytes("ADM1" & hospital), PaddingMode.PKCS7))
            ' extra is appended unescaped, so callers pass complete pairs such as "&Slno=1".
            Return PageUrl & "?verificationcode=" & Uri.EscapeDataString(code) & "&phcname=Main%20Pharmacy&OUCode=" & ou & extra
        End Using
    End Function

    Private Shared Function NewOU() As String
        ' "T" plus 12 hex characters makes a 13-character OU no earlier run has used. Its token
        ' count therefore starts at 1.
        Return "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    Private Shared Function Field(page As String, id As String) As String
        ' Matches only when id comes before value in the same tag. A missing field gives "".
        Return Regex.Match(page, "id=""" & id & """[^>]*value=""([^""]*)""").Groups(1).Value
    End Function

    Private Shared Function NextToken(page As String) As String
        Return Regex.Match(page, "Next Token <span class='cssTNumber'>(\d+)</span>").Groups(1).Value
    End Function

    ' A touch on the kiosk: the full postback of btnPBCreate with the page's form.
    Private Shared Async Function TakeToken(kiosk As HttpClient, address As String, page As String) As Task(Of String)
        ' No __EVENTVALIDATION field is sent. The page accepts this because event validation is
        ' turned off.
        Dim form As New Dictionary(Of String, String) From {
            {"__EVENTTARGET", "btnPBCreate"}, {"__EVENTARGUMENT", ""},
            {"__VIEWSTATE", Field(page, "__VIEWSTATE")}, {"hdnPBCount", Field(page, "hdnPBCount")}}
        Dim response = Await kiosk.PostAsync(address, New FormUrlEncodedContent(form))
        response.EnsureSuccessStatusCode()
        Return Await response.Content.ReadAsStringAsync()
    End Function

    ' Loads the kiosk while the notices file holds the given text.
    Private Shared Async Function LoadWithMessages(xml As String) As Task(Of String)
        Dim saved = File.ReadAllText(MessagesFile)
        File.WriteAllText(MessagesFile, xml)
        Try
            Return Await NewKiosk().GetStringAsync(Url(NewOU()))
        Finally
            ' The original notices text is put back even if the request fails.
            File.WriteAllText(MessagesFile, saved)
        End Try
    End Function

    <Fact>
    Public Async Function Kiosk_ShowsPharmacyAndFirstTokenOfNewOU() As Task
        Dim page = Await NewKiosk().GetStringAsync(Url(NewOU()))
        Assert.Contains("<label id=""lblphcname"">Main Pharmacy</label>", page)
        Assert.Equal("1", NextToken(page))
        ' A new OU shows token 1 both on screen and in hdnPBCount.
        Assert.Equal("1", Field(page, "hdnPBCount"))
    End Function

    <Fact>
    Public Async Function DirectUrl_SignsInForTheWholeSession() As Task
        Dim kiosk = NewKiosk()
        Await kiosk.GetStringAsync(Url(NewOU(), "02", "&Slno=1"))
        ' No verificationcode is sent here, so the page must take the sign-in from the session of
        ' the earlier hospital 02 request.
        Dim page = Await kiosk.GetStringAsync(PageUrl & "?phcname=Main%20Pharmacy&OUCode=PH01&Slno=1")
        Assert.Contains(PlainPrompt, page)
    End Function

    <Fact>
    Public Async Function Prompt_FollowsTheHospitalsSetting() As Task
        Assert.Contains(BilingualPrompt, Await NewKiosk().GetStringAsync(Url(NewOU(), "01")))
        Dim page = Await NewKiosk().GetStringAsync(Url(NewOU(), "02"))
        Assert.Contains(PlainPrompt, page)
        Assert.DoesNotContain(BilingualPrompt, page)
    End Function

    <Fact>
    Public Async Function Display_WithoutSlnoTakesTheRegisteredHospitalOnNextLoad() As Task
        Dim registered = NewKiosk()
        Await registered.GetStringAsync(Url(NewOU(), "02"))
        ' Without Slno, the second load shows hospital 01's bilingual prompt, from the display
        ' registered at 127.0.0.1. With Slno=1 it keeps hospital 02's plain prompt.
        Assert.Contains(BilingualPrompt, Await registered.GetStringAsync(Url(NewOU(), "02")))
        Dim named = NewKiosk()
        Await named.GetStringAsync(Url(NewOU(), "02", "&Slno=1"))
        Assert.Contains(PlainPrompt, Await named.GetStringAsync(Url(NewOU(), "02", "&Slno=1")))
    End Function

    <Fact>
    Public Async Function Touch_StoresTokenShowsNextAndPrintsSlip() As Task
        Dim kiosk = NewKiosk()
        Dim ou = NewOU()
        Dim page = Await kiosk.GetStringAsync(Url(ou))
        Dim after = Await TakeToken(kiosk, Url(ou), page)
        Assert.Equal("2", NextToken(after))
        ' The slip gets the token just taken (1), type PB and today's date as dd/MM/yyyy.
        Assert.Contains("ShowPrintPreview('1', 'PB', '" & Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "');", after)
        ' A fresh session on the same OU also sees 2, so the token was stored in the database and
        ' not just kept in the session. A different OU still starts at 1.
        Assert.Equal("2", NextToken(Await NewKiosk().GetStringAsync(Url(ou))))
        Assert.Equal("1", NextToken(Await NewKiosk().GetStringAsync(Url(NewOU()))))
    End Function

    <Fact>
    Public Async Function Ticker_RepeatsNoticesOrHidesWhenNone() As Task
        Dim page = Await NewKiosk().GetStringAsync(Url(NewOU()))
        ' Singleline lets . match newlines. The lazy .*? stops at the first </div>, so divData
        ' must not contain nested divs.
        Dim data = Regex.Match(page, "<div id=""divData"" class="" ti_news"">(.*?)</div>", RegexOptions.Singleline).Groups(1).Value
        For Each notice In Regex.Matches(File.ReadAllText(MessagesFile), "<MessageText>(.*?)</MessageText>")
            Assert.Contains("<img src='img/ILoad.gif' style='width:40px;height:39px;border:none' id='imgPatient'/> " & notice.Groups(1).Value, data)
        Next
        ' At least 1000 characters of ticker content means the notices are repeated, not shown
        ' only once.
        Assert.True(data.Length >= 1000)
        Assert.Contains("newsTicker();soundDisp();", page)

        Dim empty = Await LoadWithMessages("<MessageTable />")
        Assert.DoesNotContain("id=""divScroller""", empty)
        Assert.DoesNotContain("newsTicker();", empty)
    End Function

    <Fact>
    Public Async Function Error_IsLoggedAndShown() As Task
        Dim logFile = Path.Combine(SiteRoot, "App_Data", "ErrorLog.txt")
        ' Counts existing lines, or 0 when the log is absent, so only lines added by this load are
        ' checked.
        Dim before = If(File.Exists(logFile), File.ReadAllLines(logFile).Length, 0)
        ' The unclosed tag makes the notices file fail to parse. That error is expected to be
        ' logged and shown through ShowError.
        Dim page = Await LoadWithMessages("<MessageTable>")
        Assert.Contains("ShowError('Error','", page)
        Dim added = File.ReadAllLines(logFile).Skip(before).ToArray()
        Assert.Contains(added, Function(line) line.Contains("fill repeater : "))
    End Function

End Class
