' Stand-in for BandObjectLib, the base that makes a UserControl a toolbar band of Internet Explorer.
' There is no COM here: a test creates the band and calls SetSite itself; the example hands the browser over.
Namespace BandObjectLib

    Public Class BandObject
        Inherits UserControl

        ' The host hands in its site object; a band overrides this to reach the browser.
        Public Overridable Sub SetSite(ByVal pUnkSite As Object)
        End Sub
    End Class

    <Flags()> Public Enum BandObjectStyle
        Horizontal = 1
        ExplorerToolbar = 2
        TaskbarToolBar = 4
    End Enum

    ' The name and style a band is registered under; nothing registers bands here.
    <AttributeUsage(AttributeTargets.Class)> Public Class BandObjectAttribute
        Inherits Attribute

        Public HelpText As String

        Public Sub New(ByVal name As String, ByVal style As BandObjectStyle)
        End Sub
    End Class

    ' The host's site, as the band receives it in SetSite.
    Public Interface IInputObjectSite
    End Interface

    ' The site's service provider: hands out the service asked for by its id, or Nothing.
    Public Interface _IServiceProvider
        Sub QueryService(ByRef guid As Guid, ByRef riid As Guid, ByRef Obj As Object)
    End Interface

End Namespace
