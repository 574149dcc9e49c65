' Assembles an HTTP or HTTPS GET address from a service URL and a list of name=value pairs, then
' fetches it and reads the reply as UTF-8 text. Callers construct it, add parameters, then read
' URL or call Request, and both rebuild the query from the current list each time.
Imports System.Net
Imports System.Text
Imports System.Web.HttpUtility

Public Class Web

#Region "Properties"
    Private arrParameter As ArrayList
    Private strURL As String = Nothing
    Private bHTTPS As Boolean = False
#End Region

#Region "Functions"

    Public Sub New(ByVal Service_URL As String, Optional ByVal HTTPS As Boolean = False)
        strURL = Service_URL
        bHTTPS = HTTPS
        arrParameter = New ArrayList
    End Sub

    ''' <summary>
    ''' Values that are empty or Nothing are skipped, and only the value is URL-encoded, never the
    ''' name.
    ''' </summary>
    Public Sub AddParameter(ByVal Parameter As String, ByVal Value As String, Optional ByVal UrlEncoded As Boolean = False)
        If Not IsNothingOrEmpty(Value) Then
            If UrlEncoded Then
                arrParameter.Add(Parameter & "=" & UrlEncode(Value))
            Else
                arrParameter.Add(Parameter & "=" & Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Joins the pairs with "&amp;" and drops the leading one, so "a=1" and "b=2" give
    ''' "&amp;a=1&amp;b=2", then "a=1&amp;b=2".
    ''' </summary>
    Public Function GetParameter() As String
        Dim strParam As String = Nothing
        For i As Integer = 0 To arrParameter.Count - 1
            strParam = strParam & "&" & arrParameter.Item(i).ToString
        Next
        Return strParam.Substring(1, strParam.Length - 1)
    End Function

    ''' <summary>
    ''' The query is appended straight after the service URL, with no separator added between them.
    ''' </summary>
    Public ReadOnly Property URL As String
        Get
            If bHTTPS Then
                Return "HTTPS://" & strURL & GetParameter()
            Else
                Return "HTTP://" & strURL & GetParameter()
            End If
        End Get
    End Property

    ''' <summary>
    ''' Any failure in creating the request, sending it or reading the reply is caught, and Nothing
    ''' is returned.
    ''' </summary>
    Public Function Request() As String
        Dim strResponse As String = Nothing
        Try
            Dim MyRequest As HttpWebRequest = CType(HttpWebRequest.Create(URL), HttpWebRequest)
            Using MyResponse As HttpWebResponse = CType(MyRequest.GetResponse(), HttpWebResponse), ResponseReader As New IO.StreamReader(MyResponse.GetResponseStream(), System.Text.Encoding.UTF8)
                strResponse = ResponseReader.ReadToEnd()
            End Using
        Catch ex As Exception

        End Try
        Return strResponse
    End Function

    Private Function IsNothingOrEmpty(ByVal Value As String) As Boolean
        Dim bReturn As Boolean = False
        If Value = "" Then bReturn = True
        If IsDBNull(Value) Then bReturn = True
        If IsNothing(Value) Then bReturn = True
        Return bReturn
    End Function

#End Region

End Class
