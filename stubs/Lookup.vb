' Stand-in for the hospital program's item, outlet, supplier and doctor searches: answers GET Lookup.ashx?kind=item|outlet|supplier|doctor&q=part
' of a name with the matching rows of the database, as JSON.
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Core

Public Class Lookup
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim pattern As String = "%" & If(context.Request("q"), "") & "%"
        Dim rows As DataTable
        Select Case context.Request("kind")
            Case "outlet"
                rows = Db.Query("SELECT ou_code AS code, ouc_desc AS name FROM outlet WHERE ouc_desc ILIKE @p0 ORDER BY ouc_desc LIMIT 20", pattern)
            Case "supplier"
                rows = Db.Query("SELECT su_code AS code, suc_name AS name FROM supplier WHERE suc_name ILIKE @p0 ORDER BY suc_name LIMIT 20", pattern)
            Case "doctor"
                rows = Db.Query("SELECT do_code AS code, doc_name AS name FROM doctor WHERE doc_name ILIKE @p0 ORDER BY doc_name LIMIT 20", pattern)
            Case Else
                rows = Db.Query("SELECT i.it_code AS code, i.itc_name AS name, i.itc_unit AS unit, i.itn_strip AS strip, i.cmc_desc AS comb, " &
                    "i.mfc_desc AS manuf, i.itn_originalmrp AS mrp, lp.su_code AS supcode, s.suc_name AS supplier, COALESCE(lp.itn_rate, 0) AS rate, " &
                    "COALESCE((SELECT SUM(itn_qoh) FROM stock WHERE it_code = i.it_code AND st_code = @p1), 0) AS storestock, " &
                    "COALESCE((SELECT SUM(t.itn_qoh) FROM stock t JOIN outlet o ON o.ou_code = t.ou_code WHERE t.it_code = i.it_code AND o.st_code = @p1), 0) AS locstock " &
                    "FROM item i LEFT JOIN LATERAL (SELECT su_code, itn_rate FROM purchase p WHERE p.it_code = i.it_code ORDER BY pu_date DESC LIMIT 1) lp ON TRUE " &
                    "LEFT JOIN supplier s ON s.su_code = lp.su_code WHERE i.itc_name ILIKE @p0 ORDER BY i.itc_name LIMIT 20", pattern, context.Session("StoreCounter"))
        End Select
        Dim list As New List(Of Dictionary(Of String, Object))
        For Each row As DataRow In rows.Rows
            list.Add(rows.Columns.Cast(Of DataColumn).ToDictionary(Function(c) c.ColumnName, Function(c) If(IsDBNull(row(c)), Nothing, row(c))))
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(list))
    End Sub

End Class
