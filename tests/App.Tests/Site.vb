' Tests use this class to drive one web page over HTTP like a browser. Open sends a GET, or a form
' POST, and stores the status, Location header and body in Html. It follows relative 302
' redirects, and every request shares one cookie container so the session lasts across calls.
' Press rebuilds the form from the last Html and posts it back, and Value, Label and RowCount read
' from that same Html. So Open or SignIn must run before Press or any reader. The assembly
' attribute runs the tests one at a time.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A browser on the site that the README's start command serves: it keeps the session cookie,
''' and posts the form back the way the page's buttons do, with every enabled input and __EVENTTARGET.</summary>
Public Class Site
    Public Shared ReadOnly Url As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/Casualty/CAProcedureBillRefund.aspx"
    ''' <summary>
    ''' Fixed once, when the class is first used, in day/month/year form such as 05/03/2024.
    ''' </summary>
    Public Shared ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy")

    Private ReadOnly Cookies As New CookieContainer
    Public Property Html As String
    Public Property Status As HttpStatusCode
    Public Property Location As String

    Public Function Open(ByVal path As String, Optional ByVal form As Dictionary(Of String, String) = Nothing) As String
        Dim request As HttpWebRequest = CType(WebRequest.Create(Url & path), HttpWebRequest)
        request.CookieContainer = Cookies
        ' Redirects are followed by hand below, so Status and Location always describe the last
        ' response.
        request.AllowAutoRedirect = False
        If form IsNot Nothing Then
            ' Each key and value is percent-escaped, so a name like RptProcedReq$ctl01$txtAmount
            ' travels as RptProcedReq%24ctl01%24txtAmount.
            Dim body As Byte() = Encoding.UTF8.GetBytes(String.Join("&", form.Select(Function(f) Uri.EscapeDataString(f.Key) & "=" & Uri.EscapeDataString(f.Value))))
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(body, 0, body.Length)
            End Using
        End If
        Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            Status = response.StatusCode
            Location = response.Headers("Location")
            Using reader As New StreamReader(response.GetResponseStream())
                Html = reader.ReadToEnd()
            End Using
        End Using
        ' A 302 with a relative Location is fetched again as a GET, so Html ends as the target
        ' page; any other status returns as is.
        If Status = HttpStatusCode.Found AndAlso Location.StartsWith("/") Then Return Open(Location)
        Return Html
    End Function

    Public Sub SignIn(ByVal counterCode As String)
        Open("/SignIn.aspx?UserCode=tester&CACounterCode=" & counterCode & "&hoCode=H1")
    End Sub

    ''' <summary>Presses a button of the page: posts the form with the given values changed.</summary>
    Public Function Press(ByVal button As String, ByVal ParamArray values() As String) As String
        Dim form As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim name As String = Attribute(tag.Value, "name")
            Dim type As String = If(Attribute(tag.Value, "type"), "text")
            ' Inputs with no name, disabled ones and button or submit inputs are left out of the
            ' form.
            If name Is Nothing OrElse tag.Value.Contains(" disabled=") OrElse type = "button" OrElse type = "submit" Then Continue For
            If type = "checkbox" AndAlso Not tag.Value.Contains(" checked=") Then Continue For
            ' A checked checkbox without a value posts "on"; any other input without a value posts
            ' "".
            form(name) = If(Attribute(tag.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        form("__EVENTTARGET") = button
        form("__EVENTARGUMENT") = ""
        ' The extra values come as name, value pairs, so their count must be even; each pair
        ' overrides a scraped input.
        For i As Integer = 0 To values.Length - 1 Step 2
            form(values(i)) = values(i + 1)
        Next
        Return Open(PagePath, form)
    End Function

    ''' <summary>The name of an input in row i (from 1) of the procedure grid.</summary>
    Public Shared Function Row(ByVal i As Integer, ByVal id As String) As String
        ' The row number is padded to two digits, so Row(3, "txtAmount") gives
        ' RptProcedReq$ctl03$txtAmount.
        Return "RptProcedReq$ctl" & i.ToString("00") & "$" & id
    End Function

    Public Function Value(ByVal name As String) As String
        Dim tag As Match = Regex.Match(Html, "<input\b[^>]*\bname=""" & Regex.Escape(name) & """[^>]*>")
        ' Returns Nothing when no input has exactly that name or it has no value attribute.
        Return If(tag.Success, Attribute(tag.Value, "value"), Nothing)
    End Function

    Public Function Label(ByVal id As String) As String
        ' Only the text before the first child tag is read; with no match the result is "".
        Return WebUtility.HtmlDecode(Regex.Match(Html, "<(?:label|span) id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value).Trim()
    End Function

    Public Function RowCount(ByVal repeater As String) As Integer
        ' Counts one marker input per row: hiRfcSlno for rptBills and txtAmount for any other
        ' repeater.
        Return Regex.Matches(Html, "name=""" & repeater & "\$ctl\d+\$" & If(repeater = "rptBills", "hiRfcSlno", "txtAmount") & """").Count
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        ' Only double-quoted attributes match; the first match is HTML-decoded, and Nothing means
        ' the attribute is absent.
        Dim found As Match = Regex.Match(tag, "\b" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function
End Class
