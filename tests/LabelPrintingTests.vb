Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization
Imports Npgsql

''' <summary>The page's jobs, through the site that start.sh runs on 127.0.0.1:8080, on rows of their own.</summary>
Public Class LabelPrintingTests
    Implements IDisposable

    Private Const Site As String = "http://127.0.0.1:8080/"
    Private Const ConnectionString As String = "Host=127.0.0.1;Database=cssd;Username=cssd;Password=cssd"
    ''' <summary>
    ''' Each test instance gets its own Tag, a "T" followed by 8 hex digits from a new GUID. Every
    ''' seeded key and the signed-in outlet start with it, so one run's rows never meet another's.
    ''' </summary>
    Private ReadOnly Tag As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        ' Outlet Tag holds K1 with quantity 4 and K2 with quantity 1. It also holds K3 at quantity
        ' 0, and K3 is stocked elsewhere only under outlet Tag & "X". K1 contains I1 twice and I2
        ' five times, and K2 contains I1 once.
        Execute("INSERT INTO item (it_code, itc_desc) VALUES (@t || 'K1', 'Dressing ' || @t), (@t || 'K2', 'Suture ' || @t)," &
                " (@t || 'K3', 'Empty ' || @t), (@t || 'I1', 'Forceps ' || @t), (@t || 'I2', 'Swab ' || @t);" &
                "INSERT INTO cssd_kit_stock VALUES (@t, @t || 'K1', 'BA-' || @t, 4, '2027-03-05'), (@t, @t || 'K2', 'BB-' || @t, 1, '2027-11-30')," &
                " (@t, @t || 'K3', 'BC-' || @t, 0, '2027-01-01'), (@t || 'X', @t || 'K3', 'BD-' || @t, 2, '2027-01-01');" &
                "INSERT INTO cssd_kit_item VALUES (@t, @t || 'K1', @t || 'I1', 2), (@t, @t || 'K1', @t || 'I2', 5), (@t, @t || 'K2', @t || 'I1', 1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stock is deleted by prefix so the row of outlet Tag & "X" goes as well; every kit item
        ' row uses outlet Tag exactly.
        Execute("DELETE FROM cssd_kit_item WHERE outlet_code = @t; DELETE FROM cssd_kit_stock WHERE outlet_code LIKE @t || '%';" &
                " DELETE FROM item WHERE it_code LIKE @t || '%'")
    End Sub

    Private Sub Execute(ByVal sql As String)
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                ' All the semicolon-separated statements run in one command and share the single
                ' parameter @t, bound to Tag.
                command.Parameters.AddWithValue("t", Tag)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>A client signed in through the sign-in stand-in as this test's outlet.</summary>
    Private Function SignedIn() As HttpClient
        ' The cookie container keeps the session cookie from the sign-in request, so this client's
        ' later requests reach the session holding OutletCode = Tag.
        Dim client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
        client.BaseAddress = New Uri(Site)
        client.GetAsync("Login.aspx?OutletCode=" & Tag).Result.EnsureSuccessStatusCode()
        Return client
    End Function

    Private Function DrawLabel(ByVal client As HttpClient, ByVal kits As Object) As String
        Dim serializer As New JavaScriptSerializer()
        ' The request body is the JSON object {"SubData": [...]}, carrying each kit with the
        ' property names given by the tests.
        Dim body As New StringContent(serializer.Serialize(New With {.SubData = kits}), Encoding.UTF8, "application/json")
        Dim response As HttpResponseMessage = client.PostAsync("CSSD/LabelPrinting.aspx/DrawLabel", body).Result
        response.EnsureSuccessStatusCode()
        ' The page method's JSON reply wraps the returned HTML string in its "d" member, and only
        ' that string is handed back.
        Return serializer.Deserialize(Of Dictionary(Of String, String))(response.Content.ReadAsStringAsync().Result)("d")
    End Function

    <Fact>
    Public Sub KitListShowsTheOutletsKitsReadyForIssue()
        Dim page As String = SignedIn().GetStringAsync("CSSD/LabelPrinting.aspx").Result
        Assert.Contains("Dressing " & Tag, page)
        Assert.Contains("BA-" & Tag, page)
        ' Expiry dates are shown day first: the stored 2027-03-05 appears as 05/03/2027.
        Assert.Contains("05/03/2027", page)
        Assert.Contains("value=""" & Tag & "K1""", page)
        Assert.Contains("30/11/2027", page)
        ' BC is held at quantity 0, which the kit query's quantity-above-0 rule drops; BD belongs
        ' to the other outlet.
        Assert.DoesNotContain("BC-" & Tag, page)
        Assert.DoesNotContain("BD-" & Tag, page)
    End Sub

    <Fact>
    Public Sub PageWithoutSignInRedirectsToSignIn()
        ' With no cookies and redirects turned off, the 302 sent by the session check is seen as
        ' it is.
        Using client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
            Dim response As HttpResponseMessage = client.GetAsync(Site & "CSSD/LabelPrinting.aspx").Result
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
            Assert.EndsWith("/Login.aspx", response.Headers.Location.OriginalString)
        End Using
    End Sub

    <Fact>
    Public Sub DrawLabelMakesALabelPerKitWithItsContents()
        Dim labels As String = DrawLabel(SignedIn(), {
            New With {.ItCode = Tag & "K1", .Qty = "3", .KitName = "Dressing", .BatchNo = "BA-" & Tag, .ExpDate = "05/03/2027"},
            New With {.ItCode = Tag & "K2", .Qty = "2", .KitName = "Suture", .BatchNo = "BB-" & Tag, .ExpDate = "30/11/2027"}})
        ' Each label opens with an LGBorder div, so splitting gives one part per kit.
        ' RemoveEmptyEntries drops the empty text before the first marker.
        Dim parts As String() = labels.Split({"<div class='LGBorder'"}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, parts.Length)
        Assert.Contains("<b>Dressing</b>", parts(0))
        ' The count is the number of content rows: K1 has two.
        Assert.Contains("<b>2 Items</b>", parts(0))
        ' Each content quantity is the per-kit quantity times the label's Qty. For K1 that gives
        ' Forceps 2 × 3 = 6 and Swab 5 × 3 = 15; for K2 it gives Forceps 1 × 2 = 2.
        Assert.Contains("Forceps " & Tag & "</td><td align='right' style='width:10%;'>6</td>", parts(0))
        Assert.Contains("Swab " & Tag & "</td><td align='right' style='width:10%;'>15</td>", parts(0))
        Assert.Contains("<b>BB-" & Tag & "</b>", parts(1))
        Assert.Contains("<b>1 Items</b>", parts(1))
        Assert.Contains("Forceps " & Tag & "</td><td align='right' style='width:10%;'>2</td>", parts(1))
    End Sub

    <Fact>
    Public Sub DrawLabelTakesABadQtyAsZeroAndEncodesMarkup()
        Dim label As String = DrawLabel(SignedIn(), {
            New With {.ItCode = Tag & "K2", .Qty = "many", .KitName = "<script>x</script>", .BatchNo = "B", .ExpDate = "E"}})
        ' Qty "many" does not parse, so it counts as 0 and Forceps shows 1 × 0 = 0.
        Assert.Contains("Forceps " & Tag & "</td><td align='right' style='width:10%;'>0</td>", label)
        ' The kit name must come back HTML-encoded, never as live markup.
        Assert.Contains("&lt;script&gt;x&lt;/script&gt;", label)
        Assert.DoesNotContain("<script>", label)
    End Sub
End Class
