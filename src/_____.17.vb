' Fetches a text file from a URL for the new-version check and returns either its content with
' CRLF pairs removed or a readable failure message in Russian. The caller gets a plain string in
' both cases, so success and failure cannot be told apart by type. HTTP 404 and 403 replies get
' fixed explanations pointing to the program's website, and other errors get the exception text
' broken into lines.
Option Compare Text

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

#Region "проверка наличия новой версии при включении программы"

    Public Class WebFileChecker
        Public Function CheckAndReadFile(url As String) As String
            Dim resultString As String = String.Empty
            Try
                Using client As New System.Net.WebClient()
                    resultString = client.DownloadString(url)
                End Using
            Catch ex As Exception
            End Try

            resultString = ""
            Try
                Using client As New System.Net.WebClient()
                    resultString = client.DownloadString(url)
                    ' Removing vbCrLf joins a multi-line file into one line, while a lone CR or LF
                    ' is kept.
                    resultString = Replace(resultString, vbCrLf, "")
                End Using
                Return resultString
            Catch webEx As System.Net.WebException
                ' Response is Nothing when no HTTP reply arrived, such as on a DNS or connection
                ' failure, so those cases fall to the Else branch.
                Dim response As Net.HttpWebResponse = TryCast(webEx.Response, Net.HttpWebResponse)
                Dim resStr As String = "Неудача при проверке наличия новой версии программы."
                If response IsNot Nothing AndAlso response.StatusCode = Net.HttpStatusCode.NotFound Then
                    resStr = resStr & vbCr & "Информации о последней версии программы на сервере нет." & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)."
                ElseIf response IsNot Nothing AndAlso response.StatusCode = Net.HttpStatusCode.Forbidden Then
                    resStr = resStr & vbCr & "Возможно, иформации о последней версии программы на сервере нет." & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)."
                Else
                    ' The message is split at quotes and at sentence ends with vbCr, so Error
                    ' "abc", done. Next becomes the lines Error, abc, " done." and Next.
                    Dim strMess As String = webEx.Message
                    strMess = Replace(strMess, " """, vbCr)
                    strMess = Replace(strMess, """ ", vbCr)
                    strMess = Replace(strMess, """,", vbCr)
                    strMess = Replace(strMess, ". ", "." & vbCr)
                    resStr = resStr & vbCr & strMess
                End If
                Return resStr
            Catch ex As Exception
                Dim strMess As String = ex.Message
                strMess = Replace(strMess, " """, vbCr)
                strMess = Replace(strMess, """ ", vbCr)
                strMess = Replace(strMess, """,", vbCr)
                strMess = Replace(strMess, ". ", "." & vbCr)
                ' Unlike the WebException path, this message always ends with the pointer to the
                ' program's website.
                Dim resStr As String = "Неудача при проверке наличия новой версии программы." & vbCr & strMess & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)."
                Return resStr
            End Try
        End Function
    End Class
#End Region
End Class
