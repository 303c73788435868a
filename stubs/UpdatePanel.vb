' Stand-in for Mono's run-time System.Web.UI.UpdatePanel, which lacks IAttributeAccessor: inside
' Namespace ASP the compiled page's New UpdatePanel() makes this class, which adds just that member.
Imports System.Collections.Generic
Imports System.Web.UI

Namespace ASP
    Public Class UpdatePanel
        Inherits System.Web.UI.UpdatePanel
        Implements IAttributeAccessor

        Private ReadOnly attributeValues As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Function GetAttribute(ByVal key As String) As String Implements IAttributeAccessor.GetAttribute
            Dim value As String = Nothing
            attributeValues.TryGetValue(key, value)
            Return value
        End Function

        Public Sub SetAttribute(ByVal key As String, ByVal value As String) Implements IAttributeAccessor.SetAttribute
            attributeValues(key) = value
        End Sub
    End Class
End Namespace
