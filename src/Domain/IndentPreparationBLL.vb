Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Keeps no state; its query runs on a connection that DataAccess opens and closes within the
    ''' call.
    ''' </summary>
    Public Class IndentPreparationBLL

        ''' <summary>The three latest goods receipts of an item, newest first.</summary>
        Public Function GetlastThreePurchaseDetails(ByVal itemCode As String) As DataTable
            ' GRN_SLNO breaks ties within a date, so LIMIT 3 picks a fixed set. The LEFT JOIN
            ' keeps a receipt whose supplier row is missing, with a null Suplier. stkvalue is rate
            ' times quantity: 500 at 1.20 gives 600.
            Return DataAccess.GetTable("SELECT G.GRN_NO AS doc, G.GRC_BILLNO AS bill, G.GRD_DATE AS DAY, S.SUC_NAME AS Suplier, G.ITC_BATCHNO, " &
                                       "G.GRN_RATE AS rates, G.GRN_RATE * G.GRN_QTY AS stkvalue, G.GRN_QTY AS qty, I.ITC_PURTYPE AS purchtype, G.GRN_FREE AS free, I.ITC_FRETYPE AS freetype " &
                                       "FROM GRN G JOIN ITEM I ON I.IT_CODE = G.IT_CODE LEFT JOIN SUPPLIER S ON S.SU_CODE = G.SU_CODE " &
                                       "WHERE G.IT_CODE = @item ORDER BY G.GRD_DATE DESC, G.GRN_SLNO DESC LIMIT 3", "item", itemCode)
        End Function

    End Class

End Namespace
