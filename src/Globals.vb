''' <summary>
''' Module-wide separator, patch and font constants, plus the mutable g_lSeparatorType shared by any
''' code that reads or sets it. Each internal patch code is a distinct single bit. The patch name
''' strings are the text PatchCodeConverter reads and writes.
''' </summary>
Module Globals

    ' Separator sheet types.
    Public Const absBatchSeparator As Short = 1         ' Batch separator sheet forms.
    Public g_lSeparatorType As Integer

    ' Internal patch codes.
    Public Const KIPATCH3 As Short = 1
    Public Const KIPATCH2 As Short = 2
    Public Const KIPATCHT As Short = 4
    Public Const KIPATCH1 As Short = 8
    Public Const KIPATCH4 As Short = 16
    Public Const KIPATCH6 As Short = 32

    Public Const g_strFontName As String = "Arial"

    ' External patch names.
    Public Const g_strPatch1 As String = "Patch I"
    Public Const g_strPatch2 As String = "Patch II"
    Public Const g_strPatch3 As String = "Patch III"
    Public Const g_strPatch4 As String = "Patch IV"
    Public Const g_strPatch6 As String = "Patch VI"
    Public Const g_strPatchT As String = "Patch T"

    Public Const g_strCode128 As String = "CODE128"
End Module
