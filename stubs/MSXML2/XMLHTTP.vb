' Stand-in for the COM class MSXML2.XMLHTTP of Microsoft XML Core Services (Interop.MSXML2), which
' does not exist under Mono on Linux. Only the members C_BasicInfo.funcdtmGetDateTime uses: open,
' send and getResponseHeader. The request is made with System.Net.Http and always waits for the
' answer, as the program's synchronous open(..., False) does.
Imports System.Net.Http

Namespace MSXML2

    Public Class XMLHTTP

        Private strMethod As String
        Private strUrl As String
        Private objResponse As HttpResponseMessage

        ''' <summary>Remembers the request; nothing is sent until send.</summary>
        Public Sub open(bstrMethod As String, bstrUrl As String, Optional varAsync As Object = Nothing,
                        Optional bstrUser As Object = Nothing, Optional bstrPassword As Object = Nothing)
            strMethod = bstrMethod.ToUpperInvariant()
            strUrl = bstrUrl
            objResponse = Nothing
        End Sub

        ''' <summary>
        ''' Sends the request and waits for the whole answer. Any HTTP status is an answer; a failed
        ''' connection throws.
        ''' </summary>
        Public Sub send(Optional varBody As Object = Nothing)
            If strUrl Is Nothing Then
                Throw New InvalidOperationException("open must be called before send.")
            End If
            Using client As New HttpClient()
                Dim request As New HttpRequestMessage(New HttpMethod(strMethod), strUrl)
                If varBody IsNot Nothing Then
                    request.Content = New StringContent(CStr(varBody))
                End If
                objResponse = client.SendAsync(request).GetAwaiter().GetResult()
                objResponse.Content.LoadIntoBufferAsync().GetAwaiter().GetResult()
            End Using
        End Sub

        ''' <summary>The named response header, "" when the answer has none.</summary>
        Public Function getResponseHeader(bstrHeader As String) As String
            If objResponse Is Nothing Then
                Throw New InvalidOperationException("send must be called before getResponseHeader.")
            End If
            Dim values As IEnumerable(Of String) = Nothing
            If objResponse.Headers.TryGetValues(bstrHeader, values) OrElse
               objResponse.Content.Headers.TryGetValues(bstrHeader, values) Then
                Return String.Join(", ", values)
            End If
            Return String.Empty
        End Function

    End Class

End Namespace
