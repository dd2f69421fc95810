Imports Microsoft.Win32

Public Class SettingsTests
    <Fact>
    Public Sub RegistryValuesNeedTheirKeyAndReadBackEmptyWithout()
        Registry.CurrentUser.CreateSubKey("SOFTWARE") ' always there on Windows
        Dim key As String = "RalnoRoTests"

        ' Without the key, SetValue gives 0 and writes nothing, and GetValue reads "" rather than
        ' failing.
        Assert.Equal(0, SetValue(key, "Value", "x"))
        Assert.Equal("", GetValue(key, "Value"))
        Assert.Equal(1, CreateNewKey(key))
        Try
            Assert.Equal(1, SetValue(key, "Value", "x"))
            Assert.Equal("x", GetValue(key, "Value"))
        Finally
            ' The key is removed so that the next run again starts without it, which the first two
            ' asserts need.
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\" & key)
        End Try
    End Sub

    <Fact>
    Public Sub APasswordLongerThanTheKeyComesBackFromScrambling()
        ' The text runs past the 32 key characters, so the scramble has to go round the key again.
        Dim password As String = "Secret pass 123, longer than the 32 key characters"
        Dim stored As String = MyEncrypt(password)

        ' The stored form is pairs of upper-case hex digits.
        Assert.Matches("^([0-9A-F]{2})+$", stored)
        Assert.DoesNotContain("Secret", stored)
        Assert.Equal(password, MyDecrypt(stored))
    End Sub
End Class
