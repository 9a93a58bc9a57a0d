' Stand-in for SHDocVw's WebBrowserClass, Internet Explorer's browser object: whoever drives it
' navigates (BeforeNavigate2 may cancel) and quits (OnQuit); its Document is the page shown.
Namespace SHDocVw

    Public Class WebBrowserClass

        Public Event BeforeNavigate2(ByVal pDisp As Object, ByRef URL As Object, _
            ByRef Flags As Object, ByRef TargetFrameName As Object, ByRef PostData As Object, _
            ByRef Headers As Object, ByRef Cancel As Boolean)
        Public Event OnQuit()

        Public ReadOnly Property LocationURL As String = ""
        Public ReadOnly Property Document As Object = New mshtml.HTMLDocumentClass

        ' Moves to URL unless a BeforeNavigate2 handler cancels.
        Public Sub Navigate(ByVal URL As String)
            Dim Cancel As Boolean
            RaiseEvent BeforeNavigate2(Me, URL, Nothing, Nothing, Nothing, Nothing, Cancel)
            If Not Cancel Then _LocationURL = URL
        End Sub

        Public Sub Quit()
            RaiseEvent OnQuit()
        End Sub

    End Class

End Namespace
