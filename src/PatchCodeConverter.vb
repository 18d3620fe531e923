' Converts PatchCode values to and from display strings for the component model. The "none" text
' comes from the string resource strNone, and the other six names come from the Globals constants.
' Both directions use the same seven pairs, so any string ConvertTo produces parses back to the
' same PatchCode in ConvertFrom. Types other than String are passed to the base TypeConverter.
Imports System.ComponentModel
Imports System.Globalization
Imports Galtarix.SeparatorSheet.Forms

Public Class PatchCodeConverter

    Inherits TypeConverter
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        If (sourceType Is GetType(String)) Then
            Return True
        End If
        ' Only String is added as a source type, and every other type is left to the base rule.
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            ' A string that matches none of these seven names throws here instead of falling
            ' through to the base converter.
            Select Case CStr(value)
                ' The resource text is compared first, so if it ever matched a patch name the
                ' result would be PatchNone.
                Case My.Resources.strNone
                    Return PatchCode.PatchNone
                Case g_strPatch1
                    Return PatchCode.PatchI
                Case g_strPatch2
                    Return PatchCode.PatchII
                Case g_strPatch3
                    Return PatchCode.PatchIII
                Case g_strPatch4
                    Return PatchCode.PatchIV
                Case g_strPatch6
                    Return PatchCode.PatchVI
                Case g_strPatchT
                    Return PatchCode.PatchT
                Case Else
                    Throw New ArgumentOutOfRangeException("value", "Invalid patch code")
            End Select
        End If
        ' Reached only for non-string values, and the base TypeConverter rejects them with
        ' NotSupportedException.
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        If (destinationType Is GetType(String)) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(String) Then
            ' A value that is not a PatchCode fails this cast, and a PatchCode outside these seven
            ' members reaches Case Else.
            Select Case CType(value, PatchCode)
                Case PatchCode.PatchNone
                    Return My.Resources.strNone
                Case PatchCode.PatchI
                    Return g_strPatch1
                Case PatchCode.PatchII
                    Return g_strPatch2
                Case PatchCode.PatchIII
                    Return g_strPatch3
                Case PatchCode.PatchIV
                    Return g_strPatch4
                Case PatchCode.PatchVI
                    Return g_strPatch6
                Case PatchCode.PatchT
                    Return g_strPatchT
                Case Else
                    Throw New ArgumentOutOfRangeException("value", "Invalid patch code")
            End Select
        End If
        ' Only non-string targets get here.
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
