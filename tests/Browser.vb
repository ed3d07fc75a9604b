Imports System.IO
Imports System.Net

''' <summary>
''' Drives the running site as a browser would: one session cookie, and the page's form fields
''' (as its markup holds them, without disabled ones) posted back with __EVENTTARGET.
''' </summary>
Public Class Browser
    Public Const Site As String = "http://127.0.0.1:8080"
    Public Const Page As String = "/EMR/EMRDynamicComplaintsEntry.aspx?PageType=COMPLAINTS&DoCode=D001&Title=Complaints"
    Public Const InPatient As String = Page & "&OPIP=IP&Pt_No=P001&IpNo=5001"
    ''' <summary>Each section flag set as the page's lost client script would set it.</summary>
    Private Shared ReadOnly Flags() As String = {"hidSystemsRevValid", "V", "hidHistoryValid", "V", "hidFamilyValid", "V", "hidPastMediValid", "V", "hidLabValid", "V", "hidPatientRecValid", "V",
                                                "hidPatientFeelValid", "V", "hidPainValid", "V", "hidROMValid", "V", "hidPatScheduledValid", "V", "hidPatTreatValid", "V"}

    Private ReadOnly _cookies As New CookieContainer
    Private _url As String
    Public Html As String
    Public Location As String

    Public Sub New(Optional ByVal signIn As Boolean = True)
        If signIn Then Send("/signin.axd", "UserCode=U001&HoCode=H01&ReturnUrl=%2F", "application/x-www-form-urlencoded")
    End Sub

    Public Shared Function OutPatient(ByVal visitNo As String, ByVal visitDate As Date) As String
        Return Page & "&OPIP=OP&Pt_No=P001&VisitNo=" & visitNo & "&VisitDate=" & visitDate.ToString("dd'%2F'MM'%2F'yyyy")
    End Function

    Public Function Open(ByVal url As String) As String
        _url = url
        Return Send(url, Nothing, Nothing)
    End Function

    ''' <summary>Posts the form back to target; values are field names and values in pairs.</summary>
    Public Function Post(ByVal target As String, ByVal ParamArray values() As String) As String
        Dim form As Dictionary(Of String, String) = Fields()
        form("__EVENTTARGET") = target
        For i As Integer = 0 To values.Length - 2 Step 2
            form(values(i)) = values(i + 1)
        Next
        Return Send(_url, String.Join("&", form.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value))), "application/x-www-form-urlencoded")
    End Function

    ''' <summary>Posts Save with every section flag set and the given fields (names and values in pairs).</summary>
    Public Function Save(ByVal ParamArray fields() As String) As String
        Return Post("btSave", Flags.Concat(fields).ToArray())
    End Function

    Public Function Send(ByVal url As String, ByVal body As String, ByVal contentType As String) As String
        Dim request As HttpWebRequest = WebRequest.Create(Site & url)
        request.CookieContainer = _cookies
        request.AllowAutoRedirect = False
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = contentType
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(body)
            End Using
        End If
        Using response As HttpWebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
            Location = response.Headers("Location")
            Html = reader.ReadToEnd()
        End Using
        Return Html
    End Function

    ''' <summary>The form's fields by name: inputs, text areas and lists, checked boxes only.</summary>
    Public Function Fields(Optional ByVal withDisabled As Boolean = False) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<(?:(textarea|select)\b([^>]*)>(.*?)</\1>|input\b([^>]*)>)", RegexOptions.Singleline)
            Dim tag As String = m.Groups(2).Value & m.Groups(4).Value
            Dim attributes As Dictionary(Of String, String) = Regex.Matches(tag, "([\w-]+)=""([^""]*)""").Cast(Of Match)().
                GroupBy(Function(a) a.Groups(1).Value.ToLower()).ToDictionary(Function(g) g.Key, Function(g) WebUtility.HtmlDecode(g.First().Groups(2).Value))
            Dim type As String = If(attributes.ContainsKey("type"), attributes("type"), "")
            If Not attributes.ContainsKey("name") OrElse type = "button" OrElse (attributes.ContainsKey("disabled") AndAlso Not withDisabled) Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not attributes.ContainsKey("checked") Then Continue For
            Select Case m.Groups(1).Value
                Case "textarea"
                    form(attributes("name")) = WebUtility.HtmlDecode(m.Groups(3).Value)
                Case "select"
                    Dim options As Match() = Regex.Matches(m.Groups(3).Value, "<option( selected=""selected"")? value=""([^""]*)""").Cast(Of Match)().ToArray()
                    Dim chosen As Match = If(options.FirstOrDefault(Function(o) o.Groups(1).Success), options.FirstOrDefault())
                    form(attributes("name")) = If(chosen Is Nothing, "", WebUtility.HtmlDecode(chosen.Groups(2).Value))
                Case Else
                    form(attributes("name")) = If(attributes.ContainsKey("value"), attributes("value"), If(type = "checkbox", "on", ""))
            End Select
        Next
        Return form
    End Function

    ''' <summary>The value of one field, disabled or not.</summary>
    Public Function Value(ByVal name As String) As String
        Return Fields(True)(name)
    End Function

    ''' <summary>The opening tag of the element with that id.</summary>
    Public Function Tag(ByVal id As String) As String
        Return Regex.Match(Html, "<\w+[^>]*\bid=""" & Regex.Escape(id) & """[^>]*>").Value
    End Function

    ''' <summary>The messages the page sends to its ShowError script.</summary>
    Public Function Messages() As String()
        Return Regex.Matches(Html, "ShowError\('\w+','([^']*)'\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function
End Class
