' Stand-in for the catalog server at https://sitecatalog.example/, which cannot be had here.
' It serves HTTPS on 127.0.0.1:443 and computes every answer from a data file of categories and
' sites (stubs/catalog.json), with the JSON field names of src/MyJSON/Categories/MyJSON.vb.
' Arguments: data file, certificate PEM, key PEM, placeholder screenshot PNG.
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.Json
Imports Microsoft.AspNetCore.Builder
Imports Microsoft.AspNetCore.Hosting
Imports Microsoft.AspNetCore.Http

Module Server
    Const Base As String = "https://sitecatalog.example/"
    Const PageSize As Integer = 3

    Public Class Category
        Public Property slug As String
        Public Property name As String
    End Class

    Public Class Site
        Public Property slug As String
        Public Property name As String
        Public Property link As String
        Public Property tagline As String
        Public Property category As String
        Public Property url As String
        Public Property screenshot As String
        Public Property views As Integer
        Public Property clicks As Integer
    End Class

    Public Class Catalog
        Public Property categories As List(Of Category)
        Public Property sites As List(Of Site)
    End Class

    Private data As Catalog
    Private screenshotFile As String

    Sub Main(args As String())
        data = JsonSerializer.Deserialize(Of Catalog)(IO.File.ReadAllText(args(0)))
        screenshotFile = IO.Path.GetFullPath(args(3))
        Dim certificate = X509Certificate2.CreateFromPemFile(args(1), args(2))
        Dim builder = WebApplication.CreateBuilder()
        builder.WebHost.ConfigureKestrel(Sub(o) o.Listen(IPAddress.Loopback, 443, Sub(l) l.UseHttps(certificate)))
        Dim app = builder.Build()
        app.Run(AddressOf Answer)
        app.Run()
    End Sub

    Private Function Answer(context As HttpContext) As Task
        Dim path As String = context.Request.Path.Value
        Dim body As Object = Nothing
        If path = "/api/categories" Then
            body = New With {.data = data.categories.Select(Function(c) New With {c.slug, c.name,
                .count = data.sites.Where(Function(s) s.category = c.slug).Count()})}
        ElseIf path = "/api/top" Then
            body = New With {.data = data.sites.OrderByDescending(Function(s) s.clicks)}
        ElseIf path = "/api/trending" Then
            body = New With {.data = data.sites.OrderByDescending(Function(s) s.views)}
        ElseIf path = "/api/sites" Then
            Dim page As Integer = 1
            Integer.TryParse(context.Request.Query("page"), page)
            page = Math.Max(page, 1)
            Dim nextPage As String = If(page * PageSize < data.sites.Count, Base & "api/sites?page=" & (page + 1), Nothing)
            body = New With {.data = data.sites.Skip((page - 1) * PageSize).Take(PageSize),
                .meta = New With {.total = data.sites.Count},
                .links = New With {.self = Base & "api/sites?page=" & page, .next = nextPage}}
        ElseIf path.StartsWith("/api/site/") Then
            Dim site = data.sites.Find(Function(s) s.slug = path.Substring("/api/site/".Length))
            If site IsNot Nothing Then body = New With {.data = site}
        ElseIf data.sites.Exists(Function(s) s.screenshot = Base & path.Substring(1)) Then
            context.Response.ContentType = "image/png"
            Return context.Response.SendFileAsync(screenshotFile)
        End If
        If body Is Nothing Then
            context.Response.StatusCode = StatusCodes.Status404NotFound
            Return Task.CompletedTask
        End If
        Return context.Response.WriteAsJsonAsync(body)
    End Function
End Module
