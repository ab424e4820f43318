Option Strict On
Option Explicit On


'''<summary>
'''    A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend NotInheritable Class LabelResources

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend Shared Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringLookup.LookupString(-1790711051), GetType(LabelResources).Assembly)
            resourceMan = temp
        End If
        Return resourceMan
    End Function

    Friend Shared Function GetResourceCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    Friend Shared Sub SetResourceCulture(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
    End Sub

    Friend Shared Function LocalizedText01() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715522), resourceCulture)
    End Function

    Friend Shared Function LocalizedText02() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715697), resourceCulture)
    End Function

    Friend Shared Function LocalizedText03() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715532), resourceCulture)
    End Function

    Friend Shared Function LocalizedText04() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715726), resourceCulture)
    End Function

    Friend Shared Function LocalizedText05() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715507), resourceCulture)
    End Function

    Friend Shared Function LocalizedText06() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715565), resourceCulture)
    End Function

    Friend Shared Function LocalizedText07() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790709624), resourceCulture)
    End Function

    Friend Shared Function LocalizedText08() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715500), resourceCulture)
    End Function

    Friend Shared Function LocalizedText09() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790732407), resourceCulture)
    End Function

    Friend Shared Function LocalizedText10() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715581), resourceCulture)
    End Function

    Friend Shared Function LocalizedText11() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715594), resourceCulture)
    End Function

    Friend Shared Function LocalizedText12() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715612), resourceCulture)
    End Function

    Friend Shared Function LocalizedText13() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790715637), resourceCulture)
    End Function

    Friend Shared Function LocalizedText14() As String
        Return GetResourceManager().GetString(StringLookup.LookupString(-1790709601), resourceCulture)
    End Function
End Class
