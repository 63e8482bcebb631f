Public Class Form2Tests

   ' Mono's WebBrowser has no engine: this one says which link is hovered and asks for a new window.
   Private Class HoverBrowser
      Inherits System.Windows.Forms.WebBrowser
      Public Link As String

      Public Overrides ReadOnly Property StatusText As String
         Get
            Return Link
         End Get
      End Property

      Public Sub AskNewWindow(ByVal asked As System.ComponentModel.CancelEventArgs)
         OnNewWindow(asked)
      End Sub
   End Class

   Private Shared Sub Follow(ByVal link As String, Optional ByVal asked As System.ComponentModel.CancelEventArgs = Nothing)
      Using form As New Form2()
         Dim browser As New HoverBrowser With {.Link = link}
         form.WebBrowser1 = browser
         browser.AskNewWindow(If(asked, New System.ComponentModel.CancelEventArgs()))
      End Using
   End Sub

   <Fact>
   Public Sub OnlyAbsoluteHttpLinksGoToTheDefaultBrowser()
      Dim ignored As New System.ComponentModel.CancelEventArgs()
      Follow("jc.html", ignored)
      Follow("mailto:help@tutorial.example")
      ' Debian's Mono cannot hand a URL to a browser: Process.Start throws, which shows it was reached.
      Dim followed As New System.ComponentModel.CancelEventArgs()
      Assert.Throws(Of System.ComponentModel.Win32Exception)(Sub() Follow("http://tutorial.example/help/a.html", followed))
      ' Either way the embedded browser opens no window of its own.
      Assert.True(ignored.Cancel AndAlso followed.Cancel)
      Assert.Throws(Of System.ComponentModel.Win32Exception)(Sub() Follow("https://tutorial.example/help/a.html"))
   End Sub

   <Fact>
   Public Sub TheProgramStartsWithTheTutorialWindow()
      Using program As Process = Process.Start("mono", """" & New Uri(GetType(Form2).Assembly.CodeBase).LocalPath & """")
         Assert.False(program.WaitForExit(5000), "the program ended instead of showing Form2")
         program.Kill()
      End Using
   End Sub

End Class
