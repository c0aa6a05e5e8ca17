Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports NUnit.Framework

''' <summary>Approving and rejecting POs: through the page, and the rules of UpdatePOApprDispMultiLevel.</summary>
<TestFixture>
Public Class ApprovalTests
    Inherits SampleDataTest

    <Test>
    Public Sub SaveApprovesAndRejectsTheTickedPOs()
        ' The level-1 approver saves through the page. RowPrefix finds each row's control-name
        ' prefix, so the posted fields tick the approve box of PO/1006 and the reject box of
        ' PO/1001, each with a remark, and btnSave is the event target.
        Dim page As PageClient = PageClient.SignIn("ANITA")
        Dim approve As String = page.RowPrefix("PO/1006"), reject As String = page.RowPrefix("PO/1001")
        page.PostBack("btnSave", approve & "chkAppprove", "on", approve & "txtRemarks", "Rates checked",
                      reject & "ChkReject", "on", reject & "txtRemarks", "Ordered twice")
        StringAssert.Contains("ShowError('Information','Purchase Order approval complete')", page.Html)
        Assert.AreEqual("Level 1", page.Status("PO/1006"))
        Assert.AreEqual("Rejected", page.Status("PO/1001"))
        ' The newest log row of POC_SLNO 1, which is PO/1001, shows the reject logged at the
        ' approver's level 1 with its remark.
        Assert.AreEqual("ANITA 1 Ordered twice", Query("SELECT PO_APPR_USR || ' ' || APPR_LEVEL || ' ' || POC_APPREMARK FROM PO_APPROVAL_LOG WHERE POC_SLNO = @slno ORDER BY LOG_ID DESC LIMIT 1", "slno", 1))
    End Sub

    <Test>
    Public Sub SaveWithNothingTickedAsksForAPO()
        StringAssert.Contains("ShowError('Warning','Please select a Purchase Order')", PageClient.SignIn("ANITA").PostBack("btnSave"))
    End Sub

    Private Shared Function Save(ByVal ParamArray actions() As POApprove) As Boolean
        Return New PharmacyStoreBLL().UpdatePOApprDispMultiLevel(actions.ToList())
    End Function

    ''' <summary>
    ''' TotApprovalLevel and AppCompletedLevel stay 0 because UpdatePOApprDispMultiLevel reads only
    ''' the serial, level, rejected flag, user and remark.
    ''' </summary>
    Private Shared Function Action(ByVal pocSlNo As Integer, ByVal level As Integer, Optional ByVal rejected As Boolean = False) As POApprove
        Return New POApprove With {.POC_SLNO = pocSlNo.ToString(), .PO_APPR_USR = "BINU", .POC_APPREMARK = "", .ApprovingLevel = level, .Rejected = rejected}
    End Function

    <Test>
    Public Sub ARejectMarksThePORejectedAndKeepsItsLevels()
        ' PO 3 has one level done. A reject at level 2 passes the level check, sets REJECTED to Y
        ' and keeps TOTAPPCOMPLETED at 1, so the expected state is 1/Y.
        Assert.IsTrue(Save(Action(3, 2, rejected:=True)))
        Assert.AreEqual("1/Y", POState(3))
    End Sub

    <Test>
    Public Sub AnApprovalRaisesTheLevelsDoneToTheApproversLevel()
        Assert.IsTrue(Save(Action(3, 2), Action(6, 1)))
        Assert.AreEqual("2/N", POState(3), "2 of 2 levels: complete")
        Assert.AreEqual("1/N", POState(6), "1 of 2 levels: waits for level 2")
    End Sub

    <Test>
    Public Sub AListWithAPOThatCannotTakeItsActionSavesNothing()
        ' Each list starts with PO 6 at level 1, which would save on its own. Its unchanged state
        ' and the unchanged log count prove the whole transaction was rolled back. A reject must
        ' pass the level check too: PO 3 at level 1 fails because 1 is not below 1.
        Dim logged As Object = Query("SELECT COUNT(*) FROM PO_APPROVAL_LOG")
        Assert.IsFalse(Save(Action(6, 1), Action(4, 1)), "PO 4 is rejected")
        Assert.IsFalse(Save(Action(6, 1), Action(3, 1, rejected:=True)), "PO 3 is done at level 1")
        Assert.AreEqual("0/N", POState(6))
        Assert.AreEqual("1/N", POState(3))
        Assert.AreEqual(logged, Query("SELECT COUNT(*) FROM PO_APPROVAL_LOG"))
    End Sub
End Class
