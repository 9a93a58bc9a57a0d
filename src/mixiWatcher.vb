' Hosts an Internet Explorer toolbar that guards a diary being written on one fixed page. SetSite
' gets the browser from the host and stores it in IE, which wires up the navigation and quit
' handlers. Both handlers act only while the current address begins with the diary address, and
' both read the draft through GetTxt. An empty or unreadable body lets the browser continue
' silently.
Imports BandObjectLib
Imports SHDocVw
Imports System.Runtime.InteropServices
<Guid("AE07101B-46D4-4a98-AF68-0333EA26E113"), _
BandObject("mixi監視バー", BandObjectStyle.Horizontal Or BandObjectStyle.ExplorerToolbar Or BandObjectStyle.TaskbarToolBar, HelpText:="")> _
Public Class mixiWatcher
    Inherits BandObjectLib.BandObject

    ''' <summary>
    ''' Handlers test IndexOf(...) = 0, so this is a prefix: any query string after it still counts
    ''' as the diary page.
    ''' </summary>
    Private Const sURL As String = "http://mixi.jp/add_diary.pl"
    Private Const sPGMNM As String = "mixi監視バー"

    Public wGuid As Guid
    Public uGuid As Guid

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' SetSite asks the site for the browser: IID_IWebBrowserApp, as IID_IUnknown
        wGuid = New Guid("0002DF05-0000-0000-C000-000000000046")
        uGuid = New Guid("00000000-0000-0000-C000-000000000046")
    End Sub

    Public Overrides Sub SetSite(ByVal pUnkSite As Object)
        Dim pInputObjectSite As IInputObjectSite
        Dim psp As _IServiceProvider
        Dim obj As Object
        Dim objWebBrowser As WebBrowserClass

        ' Any failure while reaching the browser leaves IE unset, so neither handler below runs;
        ' the user is told that the diary is not guarded.
        Try
            pInputObjectSite = pUnkSite
            If Not IsNothing(pInputObjectSite) Then

                psp = pInputObjectSite

                psp.QueryService(wGuid, uGuid, obj)

                ' Wrapping the raw COM object as WebBrowserClass gives it the typed events that
                ' the WithEvents field needs.
                objWebBrowser = _
                    Marshal.CreateWrapperOfType(obj, GetType(WebBrowserClass))

                Me.IE = objWebBrowser

            End If

        Catch ex As Exception
            MsgBox("Internet Explorerに接続できないため日記を保護できません" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, sPGMNM)
        End Try
    End Sub

    ''' <summary>
    ''' Each assignment moves both Handles methods below onto the new browser object.
    ''' </summary>
    Public WithEvents IE As WebBrowserClass

    Private Sub IE_BeforeNavigate2(ByVal pDisp As Object, ByRef URL As Object, _
    ByRef Flags As Object, ByRef TargetFrameName As Object, ByRef PostData As Object, _
    ByRef Headers As Object, ByRef Cancel As Boolean) Handles IE.BeforeNavigate2
        ' The expression evaluates as (URL = sURL) = False, so the check fires when leaving the
        ' diary page for any other address, while reloading the exact diary address passes.
        If IE.LocationURL.IndexOf(sURL) = 0 And URL = sURL = False Then
            ' A Nothing result from GetTxt compares equal to "" here, so a blank body or a failed
            ' read never prompts.
            If GetTxt() = "" Then
                Exit Sub
            End If
            If MsgBox("日記の更新が完了していませんがページを移動してよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, sPGMNM) = MsgBoxResult.No Then
                ' Cancel is ByRef, so setting it tells the browser to drop the navigation and keep
                ' the draft page.
                Cancel = True
            End If
        End If
    End Sub

    Private Sub IE_OnQuit() Handles IE.OnQuit
        Dim sTxt As String
        If IE.LocationURL.IndexOf(sURL) = 0 Then
            sTxt = GetTxt()
            If sTxt = "" Then
                Exit Sub
            End If
            ' Passing True keeps the text on the clipboard after this process exits, which matters
            ' because the browser is closing.
            Clipboard.SetDataObject(sTxt, True)
            MsgBox("日記の本文をクリップボードにコピーしました", MsgBoxStyle.Information, sPGMNM)
        End If
    End Sub

    Private Function GetTxt() As String
        Dim oDoc As mshtml.HTMLDocumentClass
        Dim eleNm As mshtml.IHTMLElementCollection
        Dim sTxt As String

        Try
            oDoc = IE.Document
            eleNm = oDoc.getElementsByName("diary_body")
            If Not IsNothing(eleNm) Then
                ' Only the first element with that name is read; any exception, such as one from
                ' an empty collection, falls into the empty Catch, and the function returns
                ' Nothing.
                If Not IsNothing(eleNm.item(0).value) Then
                    sTxt = eleNm.item(0).value
                End If
            End If
            GetTxt = sTxt

        Catch ex As Exception
        End Try

    End Function

    Private Sub WriteTxt(ByVal sTxt As String)
        Dim sFil As String
        Dim swWRT As System.IO.StreamWriter
        ' The file name comes from the current time down to the second, inside a Backup folder
        ' beside the application. Two calls in the same second overwrite the same file.
        sFil = Application.StartupPath & "\Backup\" & Now.ToString("yyyyMMddHHmmss") & ".txt"
        swWRT = New System.IO.StreamWriter(sFil, False, System.Text.Encoding.UTF8)
        swWRT.Write(sTxt)
        swWRT.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim fInfo As New frmInfo
        fInfo.ShowDialog()
    End Sub

End Class
