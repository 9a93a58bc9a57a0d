' Stand-in for mshtml, Internet Explorer's HTML document: the page's named fields and their values.
Namespace mshtml

    ' A named form field of the page.
    Public Class HTMLElement
        Public name As String
        Public value As Object
    End Class

    Public Interface IHTMLElementCollection
        Function item(ByVal index As Object) As Object
    End Interface

    Public Class HTMLDocumentClass

        Public ReadOnly elements As New List(Of HTMLElement)

        Public Function getElementsByName(ByVal name As String) As IHTMLElementCollection
            Return New HTMLElementCollection(elements.FindAll(Function(e) e.name = name))
        End Function

    End Class

    ' The elements found; item is Nothing past the last one.
    Friend Class HTMLElementCollection
        Implements IHTMLElementCollection

        Private ReadOnly found As List(Of HTMLElement)

        Public Sub New(ByVal found As List(Of HTMLElement))
            Me.found = found
        End Sub

        Public Function item(ByVal index As Object) As Object Implements IHTMLElementCollection.item
            If index < found.Count Then Return found(index)
            Return Nothing
        End Function

    End Class

End Namespace
