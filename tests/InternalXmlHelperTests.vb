Imports System.Xml.Linq
Imports Xunit
Imports Helper = My.InternalXmlHelper

''' <summary>
''' The rules of the XML helper that XML literals and axis properties compile to.
''' </summary>
Public Class InternalXmlHelperTests
    ''' <summary>
    ''' Ns and Other are distinct namespaces, so a declaration of prefix p can be checked against an
    ''' outer scope that binds p to the same namespace and one that binds it to a different one.
    ''' </summary>
    Private Shared ReadOnly Ns As XNamespace = "urn:a"
    Private Shared ReadOnly Other As XNamespace = "urn:b"

    ''' <summary>
    ''' Each result carries exactly one attribute, xmlns:p bound to Ns, which is the declaration
    ''' every RemoveNamespaceAttributes case below either drops or keeps.
    ''' </summary>
    Private Shared Function Declaring(ByVal name As String) As XElement
        Return New XElement(name, Helper.CreateNamespaceAttribute(XNamespace.Xmlns + "p", Ns))
    End Function

    <Fact>
    Public Sub ValueAndAttributeValueUseTheFirstElementOnly()
        Dim items As New List(Of XElement) From {New XElement("a", "1", New XAttribute("k", "x")), New XElement("b", "2", New XAttribute("k", "y"))}
        Assert.Equal("1", Helper.Value(items))
        Assert.Equal("x", Helper.AttributeValue(items, "k"))
        ' The setters write to items(0) only, so items(1) keeps "2" and "y".
        Helper.Value(items) = "3"
        Helper.AttributeValue(items, "k") = "z"
        Assert.Equal({"3", "2"}, items.Select(Function(e) e.Value))
        Assert.Equal({"z", "y"}, items.Select(Function(e) e.Attribute("k").Value))

        ' Assigning Nothing removes the attribute instead of leaving it empty, and this holds both
        ' through a sequence and on a single element.
        Helper.AttributeValue(items, "k") = Nothing
        Assert.Null(items(0).Attribute("k"))
        Helper.AttributeValue(items(1), "k") = Nothing
        Assert.Null(items(1).Attribute("k"))

        ' On an empty sequence both getters give Nothing, and CreateAttribute with a Nothing value
        ' gives no attribute at all.
        Dim none As New List(Of XElement)
        Assert.Null(Helper.Value(none))
        Assert.Null(Helper.AttributeValue(none, "k"))
        Assert.Null(Helper.CreateAttribute("k", Nothing))
    End Sub

    <Fact>
    Public Sub RemoveNamespaceAttributesDropsOnlyRepeatedDeclarations()
        ' The prefix p is already bound to Ns in the outer scope, so the repeated declaration on
        ' the element is removed.
        Dim same As XElement = Declaring("a")
        Helper.RemoveNamespaceAttributes({"p"}, {Ns}, New List(Of XAttribute), same)
        Assert.False(same.Attributes().Any())

        ' Here p is bound to Other outside, so the element's own binding changes its meaning and
        ' must stay.
        Dim rebinding As XElement = Declaring("a")
        Helper.RemoveNamespaceAttributes({"p"}, {Other}, New List(Of XAttribute), rebinding)
        Assert.Equal(Ns.NamespaceName, rebinding.Attribute(XNamespace.Xmlns + "p").Value)

        ' With no outer scope, the collected list is shared across both calls: each element loses
        ' its xmlns:p, yet the two identical declarations leave one entry.
        Dim collected As New List(Of XAttribute)
        Dim first As XElement = Declaring("a")
        Dim second As XElement = Declaring("b")
        Helper.RemoveNamespaceAttributes(Nothing, Nothing, collected, first)
        Helper.RemoveNamespaceAttributes(Nothing, Nothing, collected, second)
        Assert.False(first.Attributes().Any() OrElse second.Attributes().Any())
        Assert.Equal(1, collected.Count)

        ' An object that is not XML comes back as the same reference.
        Dim plain As New Object
        Assert.Same(plain, Helper.RemoveNamespaceAttributes(Nothing, Nothing, collected, plain))
    End Sub

    <Fact>
    Public Sub RemoveNamespaceAttributesCleansEachElementOfASequence()
        ' One collected list serves every element of the sequence, so two identical declarations
        ' again give a single entry.
        Dim collected As New List(Of XAttribute)
        Dim items As Object = New List(Of XElement) From {Declaring("a"), Declaring("b")}
        Dim cleaned As IEnumerable = Helper.RemoveNamespaceAttributes(Nothing, Nothing, collected, items)
        For Each e As XElement In cleaned
            Assert.False(e.Attributes().Any())
        Next
        Assert.Equal(1, collected.Count)
    End Sub
End Class
