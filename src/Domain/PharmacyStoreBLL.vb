Imports System.Collections.Generic
Imports System.Data
Imports System.Web
Imports Cylaza.Mediware.CAS.Core
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    Public Class PharmacyStoreBLL

        ''' <summary>HON_DECIMAL and HON_INVENTORYDECIMAL of the signed-in user's hospital.</summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            Return DataAccess.GetTable("SELECT HON_DECIMAL, HON_INVENTORYDECIMAL FROM HOSPITAL WHERE HO_CODE = @hocode",
                                       "hocode", HttpContext.Current.Session("HoCode"))
        End Function

        ''' <summary>The approval limit, level and all-PO flag of an approver.</summary>
        Public Function GetPOApprovalUser(ByVal userCode As String) As DataTable
            Return DataAccess.GetTable("SELECT MAXLIMIT, PSN_APPLEVEL, PSC_FORALLPO FROM PO_APPROVAL_USER WHERE USC_CODE = @user", "user", userCode)
        End Function

        ''' <summary>The stores of a hospital; one store when stCode is given. whereFragment is SQL appended as a further condition.</summary>
        Public Function GetStore(ByVal hoCode As String, ByVal stCode As String, ByVal whereFragment As String, ByVal showFatsItems As String) As DataTable
            Dim sql As String = "SELECT ST_CODE, PSC_DESC FROM STORE WHERE HO_CODE = @hocode AND (@stcode = '' OR ST_CODE = @stcode) AND (@fats = 'Y' OR PSC_FATS = 'N')"
            If whereFragment <> "" Then sql &= " AND " & whereFragment
            Return DataAccess.GetTable(sql & " ORDER BY PSC_DESC", "hocode", hoCode, "stcode", stCode, "fats", showFatsItems)
        End Function

        ''' <summary>
        ''' The POs of a date range and of the given stores (a','b','c) whose approval is not complete, rejected ones included;
        ''' of the store stCode alone when it is given. showDetails: U up to the signed-in approver's limit, A above it, B all.
        ''' </summary>
        Public Function POListforApproval(ByVal fromDate As Date, ByVal toDate As Date, ByVal stores As String, ByVal hoCode As String, ByVal stCode As String, ByVal showDetails As String) As DataTable
            Return DataAccess.GetTable("SELECT P.POC_SLNO, P.PO_NO, TO_CHAR(P.POD_DATE, 'DD/MM/YYYY') AS POD_DATE, S.PSC_DESC, SU.SUC_NAME, P.TOTAPPREQ, P.TOTAPPCOMPLETED, P.REJECTED, " &
                                       "CASE WHEN P.REJECTED = 'Y' THEN 'Rejected' ELSE 'Pending' END AS APPSTATUS, P.PON_AMOUNT, P.POC_DELIVERY, " &
                                       "TO_CHAR(P.POD_VALIDUPTO, 'DD/MM/YYYY') AS POD_VALIDUPTO, P.POD_VALIDUPTO - CURRENT_DATE AS EXPIRY, U.USC_NAME " &
                                       "FROM PO_HEADER P JOIN STORE S ON S.ST_CODE = P.ST_CODE JOIN SUPPLIER SU ON SU.SU_CODE = P.SU_CODE JOIN USERS U ON U.USC_CODE = P.USC_CODE " &
                                       "LEFT JOIN PO_APPROVAL_USER L ON L.USC_CODE = @user " &
                                       "WHERE P.HO_CODE = @hocode AND P.POD_DATE BETWEEN @from AND @to AND P.ST_CODE = ANY(@stores) AND (@stcode = '' OR P.ST_CODE = @stcode) " &
                                       "AND P.TOTAPPCOMPLETED < P.TOTAPPREQ AND (@show = 'B' OR P.PON_AMOUNT <= L.MAXLIMIT AND @show = 'U' OR P.PON_AMOUNT > L.MAXLIMIT AND @show = 'A') " &
                                       "ORDER BY P.POD_DATE, P.POC_SLNO",
                                       "hocode", hoCode, "from", fromDate.Date, "to", toDate.Date, "stores", stores.Split(New String() {"','"}, StringSplitOptions.None),
                                       "stcode", stCode, "show", showDetails, "user", HttpContext.Current.Session("UserCode"))
        End Function

        ''' <summary>
        ''' Saves each approver's action: a rejected PO is marked rejected, otherwise its levels done become ApprovingLevel.
        ''' Each action is logged. All or nothing: False, with nothing saved, when a PO is already rejected or approved at that level or higher.
        ''' </summary>
        Public Function UpdatePOApprDispMultiLevel(ByVal items As List(Of POApprove)) As Boolean
            Using con As NpgsqlConnection = DataAccess.OpenConnection(), tran As NpgsqlTransaction = con.BeginTransaction()
                For Each item As POApprove In items
                    Dim args() As Object = {"slno", CInt(item.POC_SLNO), "level", item.ApprovingLevel, "rejected", item.Rejected, "user", item.PO_APPR_USR, "remark", item.POC_APPREMARK}
                    If DataAccess.NewCommand(con, "UPDATE PO_HEADER SET REJECTED = CASE WHEN @rejected THEN 'Y' ELSE 'N' END, " &
                                             "TOTAPPCOMPLETED = CASE WHEN @rejected THEN TOTAPPCOMPLETED ELSE @level END " &
                                             "WHERE POC_SLNO = @slno AND REJECTED = 'N' AND TOTAPPCOMPLETED < @level", args).ExecuteNonQuery() = 0 Then
                        tran.Rollback()
                        Return False
                    End If
                    DataAccess.NewCommand(con, "INSERT INTO PO_APPROVAL_LOG (POC_SLNO, PO_APPR_USR, APPR_LEVEL, REJECTED, POC_APPREMARK) " &
                                          "VALUES (@slno, @user, @level, CASE WHEN @rejected THEN 'Y' ELSE 'N' END, @remark)", args).ExecuteNonQuery()
                Next
                tran.Commit()
            End Using
            Return True
        End Function

        ''' <summary>The header and item lines of a PO, one row a line.</summary>
        Public Function GetPOINDetl(ByVal pocSlNo As String, ByVal hoCode As String) As DataTable
            Return DataAccess.GetTable("SELECT P.PO_NO, TO_CHAR(P.POD_DATE, 'DD/MM/YYYY') AS POD_DATE, S.PSC_DESC, U.USC_NAME, SU.SUC_NAME, P.POC_TYPE AS TYPEDESC, P.POC_REMARK, P.PON_AMOUNT, " &
                                       "D.SL, D.IT_CODE, I.ITC_DESC, I.ITC_ALIAS, D.PDN_QTY, I.ITC_PURTYPE, D.PDN_FREE, I.ITC_FRETYPE, D.PDN_RATE, D.PDN_MRP, D.PDN_DISPER, D.PDN_DISAMT, " &
                                       "D.TXC_DESC, D.PDN_TAXAMT, D.PDN_VALUE " &
                                       "FROM PO_HEADER P JOIN PO_DETAIL D ON D.POC_SLNO = P.POC_SLNO JOIN ITEM I ON I.IT_CODE = D.IT_CODE JOIN STORE S ON S.ST_CODE = P.ST_CODE " &
                                       "JOIN SUPPLIER SU ON SU.SU_CODE = P.SU_CODE JOIN USERS U ON U.USC_CODE = P.USC_CODE " &
                                       "WHERE P.POC_SLNO = @slno AND P.HO_CODE = @hocode ORDER BY D.SL", "slno", CInt(pocSlNo), "hocode", hoCode)
        End Function

        ''' <summary>The terms and conditions kept for POs; whereFragment is the SQL condition.</summary>
        Public Function GetSavedPOterms(ByVal whereFragment As String) As DataTable
            Return DataAccess.GetTable("SELECT POC_TEMPLATE FROM PO_TERMS WHERE " & whereFragment)
        End Function

    End Class

End Namespace
