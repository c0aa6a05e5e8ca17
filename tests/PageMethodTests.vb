Imports NUnit.Framework

''' <summary>The page methods behind the pop-ups and the store lookup, as JSON POSTs to the started program.</summary>
<TestFixture>
Public Class PageMethodTests
    Inherits SampleDataTest

    <Test>
    Public Sub ViewPODetailsShowsTheHeaderLinesAndTotalWithTheHospitalsDecimals()
        ' QtyDecimal and RateRound set the decimals of the answer, so a value of 2 gives amounts
        ' such as 562.50 and the total 1234.50.
        Const details As String = "{""paramData"":{""pocslno"":""1"",""hocode"":""H1"",""QtyDecimal"":""2"",""RateRound"":""2""}}"
        Dim page As PageClient = PageClient.SignIn("ANITA")
        Dim html As String = page.CallMethod("ViewPODetails", details)
        StringAssert.Contains("<b>PO/1001</b>", html)
        StringAssert.Contains("<b>Monthly stock</b>", html)
        ' CountOf counts the GetItem class marker, which appears once for each item line of the
        ' PO.
        Assert.AreEqual(2, CountOf(html, "class='GetItem'"), "two item lines")
        StringAssert.Contains(">562.50</td>", html)
        StringAssert.Contains("<b>1234.50</b>", html, "the total")

        ' A remark holding < and & must come back HTML-encoded, so the pop-up shows it as text.
        Query("UPDATE PO_HEADER SET POC_REMARK = 'Qty < 100 & urgent' WHERE POC_SLNO = 1")
        StringAssert.Contains("<b>Qty &lt; 100 &amp; urgent</b>", page.CallMethod("ViewPODetails", details), "the remark shown as text")
    End Sub

    <Test>
    Public Sub LastThreePurchasesAreTheItemsNewestReceipts()
        ' This client has not signed in, yet the method still answers, unlike LoadAjax below.
        Dim html As String = New PageClient().CallMethod("lastThreePurchaseDetails", "{""ItmCode"":""IT1"",""ItemName"":""Paracetamol"",""QtyRound"":2,""RateRound"":2}")
        Assert.AreEqual(3, CountOf(html, "<td>GRN/"))
        ' Newest first: each receipt number appears before the older one.
        Assert.That(html.IndexOf("GRN/504"), Iz.LessThan(html.IndexOf("GRN/503")))
        Assert.That(html.IndexOf("GRN/503"), Iz.LessThan(html.IndexOf("GRN/502")))
        StringAssert.Contains("600.00", html, "stock value of GRN/504: 500 at 1.20")
    End Sub

    <Test>
    Public Sub TermsAreThoseOfThePO()
        Dim page As New PageClient
        StringAssert.Contains("Payment within 30 days", page.CallMethod("GetPOTermsonditions", "{""paramData"":{""pocslno"":""1""}}"))
        ' PO 2 has no kept terms, so the answer is an empty string.
        Assert.AreEqual("", page.CallMethod("GetPOTermsonditions", "{""paramData"":{""pocslno"":""2""}}"))
    End Sub

    <Test>
    Public Sub StoreLookupListsMatchingStoresOfASignedInUser()
        Const lookup As String = "{""paramData"":{""Type"":""STORE"",""sFilter"":""FILTER"",""HoCode"":""H1""}}"
        Dim page As PageClient = PageClient.SignIn("BINU")
        Dim html As String = page.CallMethod("LoadAjax", lookup.Replace("FILTER", "op"))
        StringAssert.Contains("InsertStore('Op Pharmacy','S2')", html)
        StringAssert.DoesNotContain("Main Store", html)
        StringAssert.Contains("No Data Found", page.CallMethod("LoadAjax", lookup.Replace("FILTER", "xyz")))
        ' A client without a session gets Session Expired instead of the store list.
        StringAssert.Contains("Session Expired", New PageClient().CallMethod("LoadAjax", lookup.Replace("FILTER", "op")))
    End Sub

    Private Shared Function CountOf(ByVal text As String, ByVal part As String) As Integer
        ' Removing every occurrence shortens the text by part.Length each time, so the length
        ' difference divided by part.Length is the count. For example, 30 characters holding two
        ' 6-character parts give (30 - 18) \ 6 = 2. part must not be empty.
        Return (text.Length - text.Replace(part, "").Length) \ part.Length
    End Function
End Class
