Namespace Global.Galtarix.SeparatorSheet.Forms

    ''' <summary>
    ''' The patch printed on a separator sheet; PatchCodeConverter gives each its display name.
    ''' </summary>
    Public Enum PatchCode
        PatchNone
        PatchI
        PatchII
        PatchIII
        PatchIV
        PatchVI
        PatchT
    End Enum

End Namespace
