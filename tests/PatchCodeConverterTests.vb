''' <summary>
''' Checks PatchCodeConverter in both directions: each of the seven display names, "None" included,
''' converts to its PatchCode and back to the same string. Names it does not know, such as an empty
''' string or "Patch V", and a value outside the enum throw ArgumentOutOfRangeException, while input
''' that is not a string, such as an integer, throws NotSupportedException.
''' </summary>
Public Class PatchCodeConverterTests

    ' Every name converts to its value and back.
    <Fact>
    Public Sub PatchNamesConvertBothWays()
        Dim converter As New PatchCodeConverter()
        Dim pairs As New Dictionary(Of String, PatchCode) From {
            {"None", PatchCode.PatchNone}, {"Patch I", PatchCode.PatchI}, {"Patch II", PatchCode.PatchII},
            {"Patch III", PatchCode.PatchIII}, {"Patch IV", PatchCode.PatchIV}, {"Patch VI", PatchCode.PatchVI},
            {"Patch T", PatchCode.PatchT}}
        For Each pair In pairs
            Assert.Equal(pair.Value, converter.ConvertFrom(pair.Key))
            Assert.Equal(pair.Key, converter.ConvertTo(pair.Value, GetType(String)))
        Next
    End Sub

    <Fact>
    Public Sub UnknownNamesAndValuesThrow()
        Dim converter As New PatchCodeConverter()
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() converter.ConvertFrom(""))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() converter.ConvertFrom("Patch V"))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() converter.ConvertTo(CType(99, PatchCode), GetType(String)))
        ' Other input goes to the base converter, which converts nothing.
        Assert.Throws(Of NotSupportedException)(Function() converter.ConvertFrom(3))
    End Sub

End Class
