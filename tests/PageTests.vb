Imports System.Globalization
Imports System.Net
Imports NUnit.Framework

''' <summary>Opening the page, signing in, searching and the list's rows, through the started program.</summary>
<TestFixture>
Public Class PageTests
    Inherits SampleDataTest

    ''' <summary>
    ''' Formats dd/MM/yyyy in the invariant culture, the form the page's date boxes take, so each
    ''' date range follows the day the tests run.
    ''' </summary>
    Private Shared Function DaysAgo(ByVal days As Integer) As String
        Return Date.Today.AddDays(-days).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    <Test>
    Public Sub OpeningThePageShowsTheLastMonthsPOsWithMyLimitLevelAndRights()
        Dim page As PageClient = PageClient.SignIn("BINU")
        ' On opening, the from date is filled with one month before today.
        Assert.AreEqual(Date.Today.AddMonths(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), page.Field("txtFrmDate"))
        StringAssert.Contains(">50000</label>", page.Html)
        Assert.AreEqual("2", page.Field("hidUserLevel"))
        Assert.AreEqual("Y", page.Field("hidApprRights"))
        ' txtSupplier is rendered only with the ALLOW_STORE_SELECTION_POAPPROVAL right, as the
        ' level-1 approver's page shows.
        Assert.IsNotNull(page.Field("txtSupplier"), "the store lookup of ALLOW_STORE_SELECTION_POAPPROVAL")
        StringAssert.Contains("1234.50", page.Row("PO/1001"), "the amount with the hospital's decimals")
        StringAssert.Contains("var QtyDecimal = '2'", page.Html)

        ' A quote, angle brackets and an ampersand in the supplier name must come back encoded in
        ' the row's title, with the quote as &#39;.
        Query("UPDATE SUPPLIER SET SUC_NAME = 'O''Neil <Medicals> & Co' WHERE SU_CODE = 'SU1'")
        StringAssert.Contains("title='O&#39;Neil &lt;Medicals&gt; &amp; Co'", PageClient.SignIn("BINU").Row("PO/1001"), "the supplier's name shown as text")
    End Sub

    <Test>
    Public Sub LimitsAndRightsFollowTheApprover()
        Dim anita As PageClient = PageClient.SignIn("ANITA")
        Assert.AreEqual("1", anita.Field("hidUserLevel"))
        Assert.AreEqual("", anita.Field("hidApprRights"))
        Assert.IsNull(anita.Field("txtSupplier"), "no store lookup without its right")

        Dim chandran As PageClient = PageClient.SignIn("CHANDRAN")
        ' An approver with PSC_FORALLPO gets neither the limit label nor the under-limit box, and
        ' chkAll comes ticked, so PO/1003, which is above the limit, is listed.
        StringAssert.DoesNotContain("lblTotalData", chandran.Html, "PSC_FORALLPO hides the limit")
        StringAssert.DoesNotContain("chkUnderLimit", chandran.Html)
        StringAssert.Contains("name=""chkAll"" checked=""checked""", chandran.Html)
        Assert.IsNotNull(chandran.Row("PO/1003"), "all pending POs, above the limit too")
    End Sub

    <Test>
    Public Sub WithoutASessionThePageSendsToTheSignIn()
        ' Redirects are not followed, so the test sees the 302 from CheckSession itself, with its
        ' Location header.
        Dim answer = New PageClient().Send(PageClient.PagePath, followRedirect:=False)
        Assert.AreEqual(HttpStatusCode.Found, answer.Status)
        StringAssert.EndsWith("/Login.aspx", answer.Location)
    End Sub

    <Test>
    Public Sub SearchListsTheChangedDateRange()
        Dim page As PageClient = PageClient.SignIn("ANITA")
        ' The default month leaves out PO/1007; moving the from date back 60 days takes it in. The
        ' next postback resends that from date, because PostBack starts from the served page. A to
        ' date 40 days back then keeps PO/1007 and drops the 5-day-old PO/1001.
        Assert.IsNull(page.Row("PO/1007"), "45 days old")
        page.PostBack("SearchBtn", "txtFrmDate", DaysAgo(60))
        Assert.IsNotNull(page.Row("PO/1007"))
        page.PostBack("SearchBtn", "txtToDate", DaysAgo(40))
        Assert.IsNotNull(page.Row("PO/1007"))
        Assert.IsNull(page.Row("PO/1001"), "5 days old")
    End Sub

    <Test>
    Public Sub SearchWarnsOfABadDateRange()
        Dim page As PageClient = PageClient.SignIn("ANITA")
        ' Dates must match dd/MM/yyyy exactly and must exist, so a day past the end of February
        ' and a year-first date each fail.
        StringAssert.Contains("ShowError('Warning','Invalid From Date ');", page.PostBack("SearchBtn", "txtFrmDate", "31/02/2026"))
        StringAssert.Contains("ShowError('Warning','Invalid To Date ');", page.PostBack("SearchBtn", "txtFrmDate", DaysAgo(5), "txtToDate", "2026-12-01"))
        StringAssert.Contains("ShowError('Warning','From Date Cannot be Greater than To Date ');", page.PostBack("SearchBtn", "txtFrmDate", DaysAgo(1), "txtToDate", DaysAgo(2)))
        ' The reversed range served by the previous answer is resent as an UpdatePanel partial
        ' postback and must still give the warning.
        StringAssert.Contains("ShowError('Warning','From Date Cannot be Greater than To Date ');",
                              page.PostBack("SearchBtn", "ScriptManager2", "UpdatePanel1|SearchBtn", "__ASYNCPOST", "true"), "after an UpdatePanel postback")
    End Sub

    <Test>
    Public Sub RowsShowTheirApprovalState()
        Dim page As PageClient = PageClient.SignIn("BINU")
        page.PostBack("SearchBtn", "chkUnderLimit", Nothing, "chkAll", "on")
        Assert.AreEqual("Not Approved", page.Status("PO/1001"))
        Assert.AreEqual("Level 1", page.Status("PO/1003"))
        Assert.AreEqual("Rejected", page.Status("PO/1004"))
        Assert.IsFalse(page.IsLocked("PO/1003"))
        ' A rejected PO's approve box is rendered disabled, which is what IsLocked looks for in
        ' the row.
        Assert.IsTrue(page.IsLocked("PO/1004"), "a rejected PO is locked")
    End Sub

    <Test>
    Public Sub TheLimitChoicesSplitThePOsAtMyLimit()
        Dim page As PageClient = PageClient.SignIn("ANITA")
        ' For the level-1 approver, 1234.50 is within the limit and 25000.00 is above it. Each
        ' limit choice lists only one of the two POs, and chkAll lists both.
        Assert.IsNotNull(page.Row("PO/1001"), "under my limit: 1234.50")
        Assert.IsNull(page.Row("PO/1002"), "under my limit: not 25000.00")
        page.PostBack("SearchBtn", "chkUnderLimit", Nothing, "chkAboveLimit", "on")
        Assert.IsNull(page.Row("PO/1001"))
        Assert.IsNotNull(page.Row("PO/1002"))
        page.PostBack("SearchBtn", "chkAboveLimit", Nothing, "chkAll", "on")
        StringAssert.Contains("1234.50", page.Row("PO/1001"), "the hospital's decimals after a postback too")
        Assert.IsNotNull(page.Row("PO/1002"))
    End Sub

    <Test>
    Public Sub CompletedPOsAreLeftOutAndRejectedOnesKept()
        Dim page As PageClient = PageClient.SignIn("CHANDRAN")
        ' POListforApproval keeps only POs with fewer levels done than required, rejected or not.
        ' So the rejected PO/1004 stays listed and PO/1005 is gone.
        Assert.IsNull(page.Row("PO/1005"), "1 of 1 levels done")
        Assert.IsNotNull(page.Row("PO/1004"))
    End Sub

    <Test>
    Public Sub ThePickedStoreFiltersTheList()
        Dim page As PageClient = PageClient.SignIn("BINU")
        ' Picking a store posts both its name and its code in hidSuCode. S2 is Op Pharmacy, so POs
        ' of the main store drop out.
        page.PostBack("SearchBtn", "txtSupplier", "Op Pharmacy", "hidSuCode", "S2")
        Assert.IsNotNull(page.Row("PO/1002"))
        Assert.IsNull(page.Row("PO/1001"), "of MAIN STORE")
    End Sub

    <Test>
    Public Sub RowsBelowMyLevelAreLockedWithoutTheLowerLevelRight()
        Dim chandran As PageClient = PageClient.SignIn("CHANDRAN")
        ' A level-2 approver without ALLOW_LOWER_LEVEL_APPROVE can act only once level 1 is done.
        ' So PO/1001, with no level done, is locked and PO/1003 is not, while an approver with the
        ' right finds PO/1001 open.
        Assert.IsTrue(chandran.IsLocked("PO/1001"), "level 2 without ALLOW_LOWER_LEVEL_APPROVE: no level done yet")
        Assert.IsFalse(chandran.IsLocked("PO/1003"), "level 1 done")
        Dim binu As PageClient = PageClient.SignIn("BINU")
        Assert.IsFalse(binu.IsLocked("PO/1001"), "level 2 with ALLOW_LOWER_LEVEL_APPROVE")
        Dim anita As PageClient = PageClient.SignIn("ANITA")
        anita.PostBack("SearchBtn", "chkUnderLimit", Nothing, "chkAll", "on")
        ' Level 1 is already done on PO/1003, so the level-1 approver's row for it is locked.
        Assert.IsTrue(anita.IsLocked("PO/1003"), "already done at my level")
    End Sub
End Class
