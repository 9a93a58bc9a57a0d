''' <summary>
''' Checks when the band questions leaving the diary page and what it does on quit. Open builds a
''' browser already on url with a diary_body field holding body, then joins a band through its IE
''' property; Navigate or Quit is then driven inside Answer, whose list counts the windows shown.
''' </summary>
Public Class DiaryTests

    Const Diary = "http://mixi.jp/add_diary.pl"

    ' A browser on url whose diary_body field holds body, with a band joined as the example joins it.
    Private Function Open(ByVal url As String, ByVal body As String) As WebBrowserClass
        Dim browser As New WebBrowserClass
        ' Navigating before the band joins keeps setup itself from raising a question.
        browser.Navigate(url)
        browser.Document.elements.Add(New mshtml.HTMLElement With {.name = "diary_body", .value = body})
        Dim band As New mixiWatcher.mixiWatcher With {.IE = browser}
        Return browser
    End Function

    <Fact>
    Public Sub LeavingDiaryWithTextAsks()
        Dim browser = Open(Diary, "今日は")
        ' Answering No cancels the move, so the location stays on the diary.
        Assert.Single(Answer(Sub(f) f.DialogResult = DialogResult.No, Sub() browser.Navigate("http://mixi.jp/home.pl")))
        Assert.Equal(Diary, browser.LocationURL)
        Assert.Single(Answer(Sub(f) f.DialogResult = DialogResult.Yes, Sub() browser.Navigate("http://mixi.jp/home.pl")))
        Assert.Equal("http://mixi.jp/home.pl", browser.LocationURL)
    End Sub

    ''' <summary>
    ''' Empty body, staying on the diary, or starting elsewhere: each moves to target without a
    ''' question.
    ''' </summary>
    <Theory>
    <InlineData(Diary, "", "http://mixi.jp/home.pl")>
    <InlineData(Diary, "今日は", Diary)>
    <InlineData("http://mixi.jp/home.pl", "今日は", "http://mixi.jp/list_diary.pl")>
    Public Sub NoQuestionWithoutTextOrOffDiary(ByVal url As String, ByVal body As String, ByVal target As String)
        Dim browser = Open(url, body)
        Assert.Empty(Answer(Sub(f) f.DialogResult = DialogResult.No, Sub() browser.Navigate(target)))
        Assert.Equal(target, browser.LocationURL)
    End Sub

    <Fact>
    Public Sub QuittingOnDiaryCopiesText()
        ' A known clipboard value shows that quitting with an empty body copies nothing.
        Clipboard.SetText("前から")
        Assert.Empty(Answer(Sub(f) f.DialogResult = DialogResult.OK, Sub() Open(Diary, "").Quit()))
        Assert.Equal("前から", Clipboard.GetText())
        ' With text, quitting shows one message under the band's title and copies the text.
        Dim shown = Answer(Sub(f) f.DialogResult = DialogResult.OK, Sub() Open(Diary, "書きかけ").Quit())
        Assert.Equal("mixi監視バー", Assert.Single(shown).Text)
        Assert.Equal("書きかけ", Clipboard.GetText())
    End Sub

End Class
