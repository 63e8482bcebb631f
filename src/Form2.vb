''' <summary>
''' Loads the help address into the embedded browser when the form opens, and cancels every pop-up
''' window request, opening only absolute http or https links in an external process instead.
''' </summary>
Public Class Form2
   Public 地址 As String = "http://tutorial.example/help/剑儿快递查询软件/jc.html"

   Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Try
         WebBrowser1.Navigate(地址)
      Catch ex As Exception

      End Try
   End Sub

   Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow

      Dim 链接 As Uri = Nothing
      e.Cancel = True
      ' The link is read from the browser's status text, so nothing opens when that text is not an
      ' absolute web address.
      If Uri.TryCreate(WebBrowser1.StatusText, UriKind.Absolute, 链接) AndAlso
         (链接.Scheme = Uri.UriSchemeHttp OrElse 链接.Scheme = Uri.UriSchemeHttps) Then
         Process.Start(链接.AbsoluteUri)
      End If

   End Sub

End Class
