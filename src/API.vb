' Fetches raw JSON text from the catalog web API with GET requests, each public function passing
' one path to CreateRequest and its result to Read. Failures show a message box and return Nothing
' instead of throwing, so callers must check for Nothing.
Imports System.Net
Imports System.IO
Imports System.Runtime.InteropServices

Module API
    Declare Function InternetCheckConnectionA _
        Lib "wininet.dll" _
        (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef url As String,
        ByVal dwFlags As UInt32, ByVal dwReserved As UInt32) As Boolean

    Private Function CreateRequest(url As String) As HttpWebRequest
        ' Without a connection the function exits with its result unset, so it returns Nothing and
        ' Read skips the call.
        If Not InternetCheckConnectionA("https://sitecatalog.example/", 1, 0) Then
            MsgBox("Немає зв'язку з https://sitecatalog.example/", MsgBoxStyle.Critical)
            Exit Function
        End If
        Try
            CreateRequest = WebRequest.Create(IIf(url.StartsWith("https://"), url, "https://sitecatalog.example/api/" & url))
            With CreateRequest
                .Accept = "application/json"
                .AllowAutoRedirect = False
                .Method = "GET"
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    Private Function Read(request As HttpWebRequest) As String
        If IsNothing(request) Then Exit Function
        Try
            ' The response and reader are disposed on exit, even when reading throws into the
            ' Catch.
            Using response As HttpWebResponse = request.GetResponse
                Using sr As StreamReader = New StreamReader(response.GetResponseStream, System.Text.Encoding.UTF8)
                    Read = sr.ReadToEnd
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    Public Function Категорії() As String
        Категорії = Read(CreateRequest("categories"))
    End Function

    Public Function Набирають_голоси() As String
        Набирають_голоси = Read(CreateRequest("trending"))
    End Function

    Public Function Лідери() As String
        Лідери = Read(CreateRequest("top"))
    End Function

    Public Function Опис(slug As String) As String
        Опис = Read(CreateRequest("site/" & slug))
    End Function

    ''' <summary>
    ''' The default path lists sites, and a caller may pass another path or a full https address
    ''' instead.
    ''' </summary>
    Public Function Сайти(Optional url As String = "sites") As String
        Сайти = Read(CreateRequest(url))
    End Function

End Module
