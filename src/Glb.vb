Module Glb
    Friend Structure Дані_про_павузол
        Dim slug As String
        Dim url As String
    End Structure

    Public Sub OpenInBrowser(url As String)
        If String.IsNullOrEmpty(url) Then
            Return
        End If
        Dim target As Uri = Nothing
        ' Only absolute http and https addresses reach the shell, so file paths or other schemes
        ' in site data never start a program.
        If Not Uri.TryCreate(url, UriKind.Absolute, target) OrElse _
           (target.Scheme <> Uri.UriSchemeHttp AndAlso target.Scheme <> Uri.UriSchemeHttps) Then
            Return
        End If
        Try
            Process.Start(target.AbsoluteUri)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a reply with the serializer. A reply that is not JSON, such as an error page, shows
    ''' its message and gives Nothing, which the callers treat as no answer.
    ''' </summary>
    Public Function ReadJson(serializer As System.Runtime.Serialization.Json.DataContractJsonSerializer, reply As String) As Object
        Try
            ' The serializer reads from a stream, so the response text is turned back into UTF-8
            ' bytes first.
            Return serializer.ReadObject(New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(reply)))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return Nothing
        End Try
    End Function
End Module
