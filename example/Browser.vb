' Plays Internet Explorer's part for the band: a window with the band as its toolbar, the address
' box and the page's diary_body field; handing the band its browser; navigating on Enter and
' quitting the browser when the window closes.
Public Class Browser
    Inherits Form

    Private ReadOnly IE As New WebBrowserClass
    Private ReadOnly Field As New mshtml.HTMLElement With {.name = "diary_body", .value = ""}
    Private WithEvents Address As New TextBox With {.Dock = DockStyle.Top}
    Private WithEvents Body As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True}

    Public Sub New(ByVal url As String)
        Dim band As New mixiWatcher.mixiWatcher With {.Dock = DockStyle.Top}
        Controls.AddRange(New Control() {Body, Address, band})
        Text = "mixiWatcher example"
        IE.Document.elements.Add(Field)
        ' Mono has no COM: SetSite's CreateWrapperOfType would refuse the managed browser, so hand it over.
        band.IE = IE
        IE.Navigate(url)
        Address.Text = IE.LocationURL
    End Sub

    Private Sub Address_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Address.KeyDown
        If e.KeyCode = Keys.Enter Then
            IE.Navigate(Address.Text)
            Address.Text = IE.LocationURL
        End If
    End Sub

    Private Sub Body_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Body.TextChanged
        Field.value = Body.Text
    End Sub

    Private Sub Browser_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        IE.Quit()
    End Sub

End Class

Module Program
    Sub Main(ByVal args() As String)
        Application.Run(New Browser(If(args.Length > 0, args(0), "http://mixi.jp/add_diary.pl")))
    End Sub
End Module
