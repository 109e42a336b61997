''' <summary>
''' One test a job of GenericPopupMobile, driven through Default.aspx on the running site.
''' </summary>
Public Class PopupTests
    Implements IClassFixture(Of Site)

    ''' <summary>
    ''' The onclick script a popup button gets when it should only hide in the browser: it calls
    ''' hide on the client component registered as mdlPopUpImSure, and the return false stops the
    ''' click from posting the form.
    ''' </summary>
    Private Const HideInBrowser As String = "$find('mdlPopUpImSure').hide(); return false;"
    Private ReadOnly site As Site

    Public Sub New(ByVal site As Site)
        Me.site = site
    End Sub

    ''' <summary>
    ''' Each call opens a fresh Browser, so no earlier test's page state carries over, then checks
    ''' the panel starts hidden before posting a btnShow click; title and message are fixed so
    ''' AssertShown can look for them.
    ''' </summary>
    Private Function Show(ByVal layout As String, ByVal icon As String, ByVal commandName As String, ByVal commandArgument As String) As Browser
        Dim page As New Browser(site)
        Assert.Contains("display:none", page.Tag("popup_pnlAreYouSure"))
        page.Post("ddlLayout", layout, "ddlIcon", icon, "txtTitle", "Delete", "txtMessage", "Delete item 3?",
                  "txtCommandName", commandName, "txtCommandArgument", commandArgument, "btnShow", "Show")
        Return page
    End Function

    ''' <summary>
    ''' Reads the panel's inline style, which is only fixed-positioned and not display:none after
    ''' ShowPopup on that request.
    ''' </summary>
    Private Shared Sub AssertShown(ByVal page As Browser)
        Dim panel As String = page.Tag("popup_pnlAreYouSure")
        Assert.Contains("width:280px", panel)
        Assert.Contains("position:fixed", panel)
        Assert.DoesNotContain("display:none", panel)
        Assert.Contains(">Delete</span>", page.Html)
        Assert.Contains(">Delete item 3?</span>", page.Html)
    End Sub

    ''' <summary>
    ''' lblResult shows "name, argument, result" from PopUpComplete, and the panel is hidden again
    ''' because that postback did not call ShowPopup.
    ''' </summary>
    Private Shared Sub AssertAnswer(ByVal page As Browser, ByVal answer As String)
        Assert.Contains("<span id=""lblResult"">" & answer & "</span>", page.Html)
        Assert.Contains("display:none", page.Tag("popup_pnlAreYouSure"))
    End Sub

    ''' <summary>
    ''' Nothing means the element has no onclick, so a click posts the form back as usual.
    ''' </summary>
    Private Shared Function OnClick(ByVal page As Browser, ByVal id As String) As String
        Return Browser.Attribute(page.Tag(id), "onclick")
    End Function

    <Fact>
    Public Sub TwoButtonLayouts_ReportEachButtonsOwnResult()
        ' Each entry holds the layout value, then the texts of its first and second buttons.
        For Each layout As String() In {New String() {"YesNo", "Yes", "No"}, New String() {"OKCancel", "OK", "Cancel"}, New String() {"ConfirmCancel", "Confirm", "Cancel"}}
            ' The index picks both the posted button and its expected text, e.g. YesNo with 2
            ' posts popup$btnResult2=No and expects "Delete, 3, No".
            For button As Integer = 1 To 2
                Dim page As Browser = Show(layout(0), "QuestionShield", "Delete", "3")
                AssertShown(page)
                Assert.Equal(layout(1), Browser.Attribute(page.Tag("popup_btnResult1"), "value"))
                Assert.Equal(layout(2), Browser.Attribute(page.Tag("popup_btnResult2"), "value"))
                Assert.Equal(HideInBrowser, OnClick(page, "popup_btnCloseWindow"))
                ' Post sends no submit inputs by itself, so the clicked button's name and value
                ' are given as a browser would send them.
                page.Post("popup$btnResult" & button, layout(button))
                AssertAnswer(page, "Delete, 3, " & layout(button))
            Next
        Next
    End Sub

    <Fact>
    Public Sub OkWithCommand_ReportsOkFromTheButtonAndTheCloseImage()
        Dim page As Browser = Show("OK", "InfoShield", "Save", "7")
        AssertShown(page)
        ' With a command name set, the close image posts back instead of hiding in the browser.
        Assert.Null(OnClick(page, "popup_btnCloseWindow"))
        page.Post("popup$btnResult1", "OK")
        AssertAnswer(page, "Save, 7, OK")

        page = Show("OK", "InfoShield", "Save", "8")
        ' A clicked image button is sent as its name with .x and .y coordinates; the page reports
        ' it as OK.
        page.Post("popup$btnCloseWindow.x", "1", "popup$btnCloseWindow.y", "1")
        AssertAnswer(page, "Save, 8, OK")
    End Sub

    <Fact>
    Public Sub OkWithoutCommand_ClosesInTheBrowserWithNoPostback()
        ' An empty command name leaves nothing to report, so both buttons only hide in the
        ' browser.
        Dim page As Browser = Show("OK", "InfoShield", "", "3")
        AssertShown(page)
        Assert.Equal(HideInBrowser, OnClick(page, "popup_btnResult1"))
        Assert.Equal(HideInBrowser, OnClick(page, "popup_btnCloseWindow"))
    End Sub

    <Fact>
    Public Sub Icons_EachValueShowsItsOwnServedImage()
        For Each icon As String() In {New String() {"QuestionShield", "Question-Shield"}, New String() {"InfoShield", "Info-Shield"},
                                      New String() {"WarningShield", "Warning-Shield"}, New String() {"GoodShield", "Good-Shield"},
                                      New String() {"ErrorShield", "Error-Shield"}, New String() {"DatabaseStatus", "db_status"}}
            ' The src must point under Images with the mapped file name, and that file must be
            ' served with status 200.
            Dim page As Browser = Show("YesNo", icon(0), "Delete", "3")
            Dim source As String = Browser.Attribute(page.Tag("popup_imgPopUp"), "src")
            Assert.Equal("Images/" & icon(1) & ".png", source)
            Assert.Equal(HttpStatusCode.OK, page.StatusOf(source))
        Next
    End Sub

    <Fact>
    Public Sub LaterPopups_DoNotKeepAnEarlierPopupsBrowserSideClicks()
        Dim page As Browser = Show("OK", "InfoShield", "", "")
        ' The text boxes resend their earlier values, so only the changed fields are named; the
        ' first popup had no command.
        page.Post("ddlLayout", "YesNo", "txtCommandName", "Delete", "txtCommandArgument", "3", "btnShow", "Show")
        Assert.Null(OnClick(page, "popup_btnResult1"))
        page.Post("popup$btnResult1", "Yes")
        AssertAnswer(page, "Delete, 3, Yes")

        ' An OK popup with a command posts back from its close image, yet the YesNo popup that
        ' follows must hide in the browser.
        page = Show("OK", "InfoShield", "Save", "7")
        page.Post("ddlLayout", "YesNo", "btnShow", "Show")
        Assert.Equal(HideInBrowser, OnClick(page, "popup_btnCloseWindow"))
    End Sub

End Class
