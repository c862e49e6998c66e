Imports System.Globalization.CultureInfo

<Global.System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCode(), _
 Global.Microsoft.VisualBasic.HideModuleName()> _
Module ResourceHelper
	''' <summary>
	''' Created on first request and reused afterwards.
	''' </summary>
	Private resourceMan As System.Resources.ResourceManager
	''' <summary>
	''' Module-level, so one culture is shared by every caller until SetResourceCulture replaces it.
	''' </summary>
	Private resourceCulture As System.Globalization.CultureInfo

	Friend Function GetResourceManager() As System.Resources.ResourceManager
		If Object.ReferenceEquals(resourceMan, Nothing) Then
			' Resources are looked up under the base name "ResMensajes_es_ES" in the same assembly
			' that contains this module.
			Dim temp As New System.Resources.ResourceManager("ResMensajes_es_ES", GetType(ResourceHelper).Assembly)
			resourceMan = temp
		End If
		Return resourceMan
	End Function

	''' <summary>
	''' Returns Nothing until a culture has been set.
	''' </summary>
	Friend Function GetResourceCulture() As System.Globalization.CultureInfo
		Return resourceCulture
	End Function

	''' <summary>
	''' The value is only stored here; passing Nothing returns GetResourceCulture to its unset
	''' state.
	''' </summary>
	Friend Sub SetResourceCulture(ByVal value As System.Globalization.CultureInfo)
		resourceCulture = value
	End Sub

End Module
