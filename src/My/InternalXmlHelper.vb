#If _MyType <> "Empty" Then

Namespace Global.My
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Partial Friend NotInheritable Class InternalXmlHelper

        ''' <summary>
        ''' Used for a shortform property indicator in
        ''' XML literals, to access single elements by name.
        ''' For more information, see XML Access on MSDN.
        ''' </summary>
        ''' <param name="source">An IEnumerable(Of XElement) to be searched.</param>
        ''' <value>The value of the first XElement in source with matching Name, if 
        ''' one exists; otherwise, Nothing.</value>
        ''' <returns>The value of the first XElement in source with matching Name.</returns>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Public Shared Property Value(ByVal source As Global.System.Collections.Generic.IEnumerable(Of Global.System.Xml.Linq.XElement)) As String
            Get
                ' Only the first element counts; an empty source gives Nothing.
                For Each e In source
                    Return e.Value
                Next
                Return Nothing
            End Get
            Set(ByVal value As String)
                ' Only the first element is changed; with an empty source nothing happens.
                For Each e In source
                    e.Value = value
                    Exit Property
                Next
            End Set
        End Property

        ''' <summary>
        ''' Used for a shortform property accessor in
        ''' XML literals, to access attributes by name.
        ''' For more information, see XML Access on MSDN.
        ''' </summary>
        ''' <param name="source">An IEnumerable(Of XElement) to be searched.</param>
        ''' <param name="name">The name of the attribute to select.</param>
        ''' <value>The value of the first attribute of the first element in source 
        ''' with matching Name, if one exists; otherwise, Nothing.</value>
        ''' <returns>The value of the first attribute of the first element in source
        ''' with matching Name.</returns>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Public Shared Property AttributeValue(ByVal source As Global.System.Collections.Generic.IEnumerable(Of Global.System.Xml.Linq.XElement), ByVal name As Global.System.Xml.Linq.XName) As String
            Get
                For Each e In source
                    ' Converting an absent attribute gives Nothing rather than throwing.
                    Return CStr(e.Attribute(name))
                Next
                Return Nothing
            End Get
            Set(ByVal value As String)
                For Each e In source
                    ' Setting Nothing removes the attribute from the first element.
                    e.SetAttributeValue(name, value)
                    Exit For
                Next
            End Set
        End Property

        ''' <summary>
        ''' Used for a shortform property accessor in
        ''' XML literals, to access attributes by name.
        ''' For more information, see XML Access on MSDN.
        ''' </summary>
        ''' <param name="source">An XElement possessing the attribute to be accessed.</param>
        ''' <param name="name">The name of the attribute to select.</param>
        ''' <value>The value of the attribute with matching Name, if one exists;
        ''' otherwise, Nothing.</value>
        ''' <returns>The value of an attribute of an element.</returns>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Public Shared Property AttributeValue(ByVal source As Global.System.Xml.Linq.XElement, ByVal name As Global.System.Xml.Linq.XName) As String
            Get
                Return CStr(source.Attribute(name))
            End Get
            Set(ByVal value As String)
                source.SetAttributeValue(name, value)
            End Set
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Public Shared Function CreateAttribute(ByVal name As Global.System.Xml.Linq.XName, ByVal value As Object) As Global.System.Xml.Linq.XAttribute
            ' Returning Nothing means no attribute is added, because LINQ to XML ignores Nothing
            ' content.
            If value Is Nothing Then Return Nothing
            Return New XAttribute(name, value)
        End Function

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Public Shared Function CreateNamespaceAttribute(ByVal name As Global.System.Xml.Linq.XName, ByVal ns As Global.System.Xml.Linq.XNamespace) As System.Xml.Linq.XAttribute
            Dim attribute = New XAttribute(name, ns.NamespaceName)
            ' The annotation lets RemoveNamespaceAttributes recognise this attribute as a
            ' generated namespace declaration and compare its namespace.
            attribute.AddAnnotation(ns)
            Return attribute
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Private NotInheritable Class NamespaceAttributeCleaner
            Private ReadOnly inScopePrefixes() As String
            Private ReadOnly inScopeNs() As XNamespace
            Private ReadOnly attributes As List(Of XAttribute)

            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Friend Sub New(ByVal inScopePrefixes() As String, ByVal inScopeNs() As XNamespace, ByVal attributes As List(Of XAttribute))
                Me.inScopePrefixes = inScopePrefixes
                Me.inScopeNs = inScopeNs
                Me.attributes = attributes
            End Sub

            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Friend Function ProcessXElement(ByVal elem As XElement) As XElement
                Return InternalXmlHelper.RemoveNamespaceAttributes(Me.inScopePrefixes, Me.inScopeNs, Me.attributes, elem)
            End Function

            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Friend Function ProcessObject(ByVal obj As Object) As Object
                Dim elem As XElement = TryCast(obj, XElement)

                If elem IsNot Nothing Then
                    Return InternalXmlHelper.RemoveNamespaceAttributes(Me.inScopePrefixes, Me.inScopeNs, Me.attributes, elem)
                Else
                    Return obj
                End If
            End Function
        End Class

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Public Shared Function RemoveNamespaceAttributes(ByVal inScopePrefixes() As String, ByVal inScopeNs() As XNamespace, ByVal attributes As List(Of XAttribute), ByVal obj As Object) As Object
            If obj Is Nothing Then
                Return Nothing
            End If

            Dim elem As XElement = TryCast(obj, XElement)
            If elem IsNot Nothing Then
                Return RemoveNamespaceAttributes(inScopePrefixes, inScopeNs, attributes, elem)
            End If

            Dim ie As IEnumerable = TryCast(obj, IEnumerable)
            If ie IsNot Nothing Then
                Return RemoveNamespaceAttributes(inScopePrefixes, inScopeNs, attributes, ie)
            End If
            ' Values that are neither an XElement nor an IEnumerable are returned unchanged.
            Return obj
        End Function

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Public Shared Function RemoveNamespaceAttributes(ByVal inScopePrefixes() As String, ByVal inScopeNs() As XNamespace, ByVal attributes As List(Of XAttribute), ByVal obj As IEnumerable) As IEnumerable
            If obj Is Nothing Then
                Return Nothing
            End If

            ' Each item is cleaned as it is enumerated, by the same rules as a single element.
            Dim cleaner As New NamespaceAttributeCleaner(inScopePrefixes, inScopeNs, attributes)
            Dim elems As IEnumerable(Of XElement) = TryCast(obj, IEnumerable(Of XElement))
            If elems IsNot Nothing Then
                Return elems.Select(AddressOf cleaner.ProcessXElement)
            End If
            Return obj.Cast(Of Object).Select(AddressOf cleaner.ProcessObject)
        End Function

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Public Shared Function RemoveNamespaceAttributes(ByVal inScopePrefixes() As String, ByVal inScopeNs() As XNamespace, ByVal attributes As List(Of XAttribute), ByVal e As XElement) As XElement
            ' Nothing is returned as is.
            If e Is Nothing Then
                Return e
            End If

            Dim currAttr As XAttribute = e.FirstAttribute
            While currAttr IsNot Nothing
                ' Read the next attribute before any Remove below, because a removed attribute is
                ' detached and its NextAttribute would no longer lead to the rest of this element.
                Dim currentNextAttribute As XAttribute = currAttr.NextAttribute
                If currAttr.IsNamespaceDeclaration Then
                    ' Only namespace declarations carrying an XNamespace annotation, as made by
                    ' CreateNamespaceAttribute, are handled; any other declaration stays on the
                    ' element.
                    Dim ns As XNamespace = currAttr.Annotation(Of XNamespace)()
                    Dim prefix As String = currAttr.Name.LocalName

                    If ns IsNot Nothing Then
                        If inScopePrefixes IsNot Nothing AndAlso inScopeNs IsNot Nothing Then
                            ' inScopeNs is read by the same index as inScopePrefixes, so it must
                            ' be at least as long.
                            For i As Integer = 0 To inScopePrefixes.Length - 1
                                Dim inScopePrefix As String = inScopePrefixes(i)
                                Dim inScopeNamespace As XNamespace = inScopeNs(i)
                                ' The first in-scope entry with this prefix decides. If it binds
                                ' the same namespace, the declaration is redundant and removed. If
                                ' it binds another namespace, the declaration is kept because it
                                ' rebinds the prefix. Either way currAttr becomes Nothing so the
                                ' later steps skip it.
                                If prefix.Equals(inScopePrefix) Then
                                    If ns = inScopeNamespace Then
                                        currAttr.Remove()
                                    End If
                                    currAttr = Nothing
                                    Exit For
                                End If
                            Next
                        End If

                        If currAttr IsNot Nothing AndAlso attributes IsNot Nothing Then
                            For i As Integer = 0 To attributes.Count - 1
                                Dim attr As XAttribute = attributes(i)
                                Dim attributePrefix As String = attr.Name.LocalName
                                Dim attributeNamespace As XNamespace = attr.Annotation(Of XNamespace)()
                                ' Entries without an XNamespace annotation never match.
                                If attributeNamespace IsNot Nothing Then
                                    ' The same rule applies to declarations already collected from
                                    ' earlier elements: same prefix and namespace removes this
                                    ' one, same prefix with a different namespace keeps it.
                                    If prefix.Equals(attributePrefix) Then
                                        If ns = attributeNamespace Then
                                            currAttr.Remove()
                                        End If
                                        currAttr = Nothing
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        ' A declaration matched nowhere is taken off this element and added to
                        ' attributes, so later elements that declare the same prefix and namespace
                        ' drop theirs.
                        If currAttr IsNot Nothing Then
                            currAttr.Remove()
                            attributes.Add(currAttr)
                        End If
                    End If
                End If
                currAttr = currentNextAttribute
            End While
            Return e
        End Function

    End Class



End Namespace
#End If
