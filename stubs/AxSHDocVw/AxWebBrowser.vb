' Stand-in for Internet Explorer's browser ActiveX control (AxSHDocVw.AxWebBrowser): Navigate and form
' submits fetch the page with WebClient and load it into one mshtml.HTMLDocument (HtmlAgilityPack),
' which Document hands back; the control shows the page's text.
Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _doc As New mshtml.HTMLDocument
        Private ReadOnly _view As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}

        Public Property OcxState As AxHost.State
        Public ReadOnly Property Busy As Boolean
        ''' <summary>4 (complete) once a page is loaded, 0 before.</summary>
        Public ReadOnly Property ReadyState As Integer

        Public Sub New()
            _doc.Navigator = AddressOf Load
            Controls.Add(_view)
        End Sub

        Public ReadOnly Property Document As Object
            Get
                Return If(_ReadyState = 4, _doc, Nothing)
            End Get
        End Property

        Public Sub Navigate(ByVal URL As String)
            Load(URL, "get", "")
        End Sub

        Private Sub Load(ByVal url As String, ByVal method As String, ByVal data As String)
            Dim html As String
            _Busy = True
            Try
                Using client As New System.Net.WebClient With {.Encoding = System.Text.Encoding.UTF8}
                    If method = "post" Then
                        client.Headers(System.Net.HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                        html = client.UploadString(url, data)
                    Else
                        If data <> "" Then url = url.Split("?"c)(0) & "?" & data
                        html = client.DownloadString(url)
                    End If
                End Using
            Catch ex As System.Net.WebException
                ' As a browser does, it shows the server's error page, or one of its own.
                If ex.Response IsNot Nothing Then
                    html = New IO.StreamReader(ex.Response.GetResponseStream).ReadToEnd
                Else
                    html = "<html><head><title>error</title></head><body>" & System.Net.WebUtility.HtmlEncode(ex.Message) & "</body></html>"
                End If
            Finally
                _Busy = False
            End Try
            _doc.Load(html, url)
            _ReadyState = 4
            Dim root = _doc.all.Cast(Of mshtml.IHTMLElement).FirstOrDefault
            _view.Text = If(root Is Nothing, "", root.innerText.Trim)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
