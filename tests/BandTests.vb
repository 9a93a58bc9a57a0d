''' <summary>
''' Drives the band and its about box as a user would: Click raises a control's protected On...
''' method, and Answer replies to each modal window opened during the action and returns those
''' windows so a test can count or inspect them. The homepage test swaps the link's text for a
''' script, and the site test checks which ids SetSite asks its site for.
''' </summary>
Public Class BandTests

    <Fact>
    Public Sub NewBandShowsItsIcon()
        Dim icon As PictureBox = New mixiWatcher.mixiWatcher().Controls("PictureBox1")
        Assert.Equal(New Drawing.Size(24, 24), icon.Image.Size)
    End Sub

    <Fact>
    Public Sub ClickingIconOpensAboutBoxThatCloses()
        Dim band As New mixiWatcher.mixiWatcher
        Dim info As String = Nothing
        ' The label is read before close is pressed, while the modal about box is still open.
        Dim about = Answer(Sub(f)
                               info = f.Controls("lblInfo").Text
                               CType(f.Controls("btnClose"), Button).PerformClick()
                           End Sub, Sub() Click(band.Controls("PictureBox1"), "OnClick", EventArgs.Empty))
        Assert.IsType(Of mixiWatcher.frmInfo)(Assert.Single(about))
        Assert.Equal(32, about(0).Icon.Width)
        Assert.Equal("作者：　cydaren" & vbCrLf & "Version 1.0.0" & vbCrLf & "最終更新日：　2006/07/15" & vbCrLf, info)
    End Sub

    <Fact>
    Public Sub HomepageLinkIsMarkedVisitedAndOpened()
        ' Mono here opens no web address, so the link is pointed at a script that records it ran.
        Dim opened = IO.Path.GetTempFileName()
        ' The script writes "opened" into the temp file, so the file stays empty until the link
        ' really starts it.
        IO.File.WriteAllText(opened & ".sh", "#!/bin/sh" & vbLf & "echo opened > " & opened & vbLf)
        Process.Start("chmod", "+x " & opened & ".sh").WaitForExit()
        Using about As New mixiWatcher.frmInfo
            Dim link As LinkLabel = about.Controls("llblHP")
            link.Text = opened & ".sh"
            Click(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
            Assert.True(link.LinkVisited)
        End Using
        ' Starting the script does not wait for it, so the file is polled for up to 50 × 100 ms,
        ' five seconds.
        For i = 1 To 50
            If IO.File.ReadAllText(opened) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("opened" & vbLf, IO.File.ReadAllText(opened))
    End Sub

    ' A site that records the ids the band asks it for.
    Private Class Site
        Implements IInputObjectSite, _IServiceProvider

        Public ReadOnly Asked As New List(Of Guid)

        ''' <summary>
        ''' Each call records guid and then riid; Obj is never set, so every query comes back empty.
        ''' </summary>
        Public Sub QueryService(ByRef guid As Guid, ByRef riid As Guid, ByRef Obj As Object) Implements _IServiceProvider.QueryService
            Asked.AddRange({guid, riid})
        End Sub
    End Class

    <Fact>
    Public Sub SetSiteAsksForTheBrowser()
        Dim site As New Site
        ' The site hands out no browser, so the band's message that it cannot guard is answered.
        Answer(Sub(f) f.DialogResult = DialogResult.OK, Sub() Call New mixiWatcher.mixiWatcher().SetSite(site))
        ' Two ids at two per call means exactly one QueryService call, in this order.
        Assert.Equal({New Guid("0002DF05-0000-0000-C000-000000000046"), New Guid("00000000-0000-0000-C000-000000000046")}, site.Asked)
    End Sub

End Class
