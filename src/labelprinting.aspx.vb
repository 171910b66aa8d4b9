Imports System.Data.SqlClient
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web
Imports System.Web.Services
Imports System.Text

Public Partial Class CSSD_LabelPrinting
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Supplies CheckSession, which Page_Load calls before any session value is read.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Filled by LoadKitsForLabelling and bound to RptLabelData; as an instance field it starts
    ''' empty on each request.
    ''' </summary>
    Dim DtData As New DataTable

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' CheckSession runs before anything reads Session("OutletCode"), which this page and
        ' DrawLabel use without a null check.
        _genFun.CheckSession()
        ' Kits are queried only on the first load, not again on postbacks.
        If Not IsPostBack Then
            LoadKitsForLabelling()
        End If
    End Sub
    ''' <summary>
    ''' Fetches kits for the session's outlet, passing an empty string as the first filter argument,
    ''' and binds them to the repeater.
    ''' </summary>
    Private Sub LoadKitsForLabelling()
        Dim BllCssd = New CssdBLL
        DtData = BllCssd.GetCssdKitsForIssue("", Session("OutletCode").ToString.Trim())
        RptLabelData.DataSource = DtData
        RptLabelData.DataBind()
    End Sub

    ''' <summary>
    ''' Shared, so it reads the outlet through HttpContext.Current.Session, which EnableSession
    ''' makes available. Each posted dictionary needs ItCode, Qty, KitName, BatchNo and ExpDate
    ''' keys, or the lookup throws KeyNotFoundException. One label block is appended per kit, so an
    ''' empty list returns an empty string.
    ''' </summary>
    <WebMethod(EnableSession:=True)> _
    Public Shared Function DrawLabel(ByVal SubData As List(Of Dictionary(Of String, String))) As String
        Dim DtPackData As New DataTable
        Dim subItem As String = ""
        Dim sbLabel As New StringBuilder
        For Each kit As Dictionary(Of String, String) In SubData
            ' Val turns a non-numeric Qty into 0 instead of throwing.
            DtPackData = New MedProductionBLL().GetSubItemsForKit(kit("ItCode").ToString, HttpContext.Current.Session("OutletCode"), Val(kit("Qty").ToString), subItem, "")
            ' A width of 46% plus 1% margin on each side fits two labels per row (2 × 48% = 96%).
            sbLabel.Append("<div class='LGBorder' style='width:46%;margin:1%;position:relative;float:left;border-radius:5px;min-height:100px;'>")
            ' The left column, a quarter of the label, holds kit name, batch, expiry and item
            ' count.
            sbLabel.Append("<div style='width:25%;position:relative;float:left;border-right:1px solid #DDD9D9;color:black;text-align:center;min-height: 100px;padding:2px;'>")
            ' Values posted by the client are HTML-encoded before they go into markup.
            sbLabel.Append("<span><b>" & HttpUtility.HtmlEncode(kit("KitName").ToString.Trim) & "</b></span><br/>")
            sbLabel.Append("<span><b>" & HttpUtility.HtmlEncode(kit("BatchNo").ToString.Trim) & "</b></span><br/>")
            sbLabel.Append("<span>Exp Date : <b>" & HttpUtility.HtmlEncode(kit("ExpDate").ToString.Trim) & "</b></span><br/>")
            sbLabel.Append("<span><b>Package</b></span><br/>")
            ' The count line is left out when no sub-item table came back.
            If Not IsNothing(DtPackData) Then
                sbLabel.Append("<span><b>" & DtPackData.Rows.Count & " Items</b></span><br/>")
            End If
            sbLabel.Append("</div>")

            Dim TableData As String = ""
            ' The right column holds the numbered sub-item table.
            sbLabel.Append("<div style='position:relative;float:left;padding:2px;width:70%;color:black;'>")
            TableData = "<table width='98%' cellpadding='2'>"
            Dim i As Integer = 0
            ' A Nothing result becomes an empty table, so the label gets an empty table rather
            ' than a NullReferenceException.
            For Each dr As DataRow In If(DtPackData, New DataTable).Rows
                TableData += "<tr>"
                ' Rows show i + 1, so the first item is numbered 1 and the second 2.
                TableData += "<td style='width:1%;'> " & i + 1 & ""
                TableData += "</td>"
                ' Each sub-item row must have Medicine and QTY columns.
                TableData += "<td style='width:80%;white-space:wrap;'>" & HttpUtility.HtmlEncode(dr("Medicine").ToString) & ""
                TableData += "</td>"
                TableData += "<td align='right' style='width:10%;'>" & HttpUtility.HtmlEncode(dr("QTY").ToString) & ""
                TableData += "</td>"
                TableData += "<td>Nos"
                TableData += "</td>"
                TableData += "</tr>"
                i += 1
            Next
            TableData += "</table>"
            sbLabel.Append(TableData)
            sbLabel.Append("</div>")
            ' Closes the outer LGBorder label div opened at the top of the loop.
            sbLabel.Append("</div>")
        Next
        Return sbLabel.ToString
    End Function
End Class
