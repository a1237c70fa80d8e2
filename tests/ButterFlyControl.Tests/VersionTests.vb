Imports Version = ButterFlyControl.IvalveControlForm.Version

''' <summary>The firmware version rules that the firmware gates and Check Firmware rest on.</summary>
Public Class VersionTests

    <Fact>
    Public Sub Version_drops_the_prefix_and_needs_three_numeric_parts()
        ' The text before the version number is stripped off; the three numbers are kept both as
        ' fields and as the friendly string.
        Dim version As New Version("Ver. 1.8.2")
        Assert.Equal("1.8.2", version.friendlyversion)
        Assert.Equal({1, 8, 2}, {version.major, version.minor, version.build})
        Assert.Equal("1.8.2", version.ToString)
        Assert.ThrowsAny(Of Exception)(Function() New Version("1.8"))
        ' A non-numeric part is rejected, so a firmware string such as "1.8.2x" cannot be parsed
        ' into a Version.
        Assert.ThrowsAny(Of Exception)(Function() New Version("1.8.2x"))
    End Sub

    ''' <summary>
    ''' Rows show that parts are compared from major down to build and the first part that differs
    ''' decides: 2.0.0 is greater than 1.9.9 even though its minor and build are smaller.
    ''' </summary>
    <Theory>
    <InlineData("1.7.3", "1.8.0", True, False, False)>
    <InlineData("2.0.0", "1.9.9", False, True, False)>
    <InlineData("1.8.1", "1.8.2", True, False, False)>
    <InlineData("1.8.2", "1.8.2", True, True, True)>
    Public Sub First_differing_part_decides(left As String, right As String, lessOrEqual As Boolean, greaterOrEqual As Boolean, equal As Boolean)
        Dim a As New Version(left), b As New Version(right)
        Assert.Equal(lessOrEqual, a <= b)
        Assert.Equal(greaterOrEqual, a >= b)
        ' Equality needs all three parts to match, and <> must always be the negation of =.
        Assert.Equal(equal, CBool(a = b))
        Assert.Equal(Not equal, CBool(a <> b))
    End Sub
End Class
