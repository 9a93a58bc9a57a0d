''' <summary>
''' Shows an about dialog: on load it reads the company attribute and version of the running
''' assembly and builds the author, version and update lines for one label, then fills a second
''' label with a fixed description of the toolbar's features; the link label opens its own text.
''' </summary>
Public Class frmInfo

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "mixi監視バー　β版"

        Dim sTmp As String
        Dim sTitle As String
        Dim sCompany As String
        Dim sVer As String
        Dim oAssemblyName As System.Reflection.AssemblyName = _
                System.Reflection.Assembly.GetExecutingAssembly().GetName()

        Dim attr As System.Reflection.AssemblyTitleAttribute
        attr = _
        System.Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), _
        GetType(System.Reflection.AssemblyTitleAttribute))
        sTitle = attr.Title

        Dim att As System.Reflection.AssemblyCompanyAttribute
        att = _
        System.Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), _
        GetType(System.Reflection.AssemblyCompanyAttribute))
        sCompany = "作者：　" & att.Company


        sVer = "Version " & oAssemblyName.Version.Major & "." & _
            oAssemblyName.Version.Minor & "." & oAssemblyName.Version.Build

        oAssemblyName = Nothing

        ' sTmp starts as Nothing, which the &= operator treats as an empty string, so no initial
        ' value is needed.
        sTmp &= sCompany & vbCrLf
        sTmp &= sVer & vbCrLf
        sTmp &= "最終更新日：　2006/07/15" & vbCrLf

        lblInfo.Text = sTmp

        sTmp = "＜機能＞" & vbCrLf
        sTmp &= "ツールバーに表示されている間mixiの日記を保護します" & vbCrLf & vbCrLf
        sTmp &= "・日記を書いている途中にページが変更されると確認メッセージを出します" & vbCrLf
        sTmp &= "・日記を書いている途中にInternet Explorerが終了されるとクリップボードに日記を保存します" & vbCrLf
        sTmp &= "保存された日記は右クリックのコピーで貼り付けることができます"
        lblHowto.Text = sTmp

    End Sub

    Private Sub llblHP_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblHP.LinkClicked
        Me.llblHP.LinkVisited = True
        ' The label's text goes straight to the shell, so it must hold something the system can
        ' open with a default handler.
        System.Diagnostics.Process.Start(llblHP.Text)
    End Sub

End Class
