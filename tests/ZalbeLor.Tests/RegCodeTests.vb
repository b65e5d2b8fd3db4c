Public Class RegCodeTests

    ''' <summary>
    ''' The value name is one the library never reads, and it is deleted at the end, so a user's own
    ''' design values are left alone.
    ''' </summary>
    <Fact>
    Public Sub DesignKeyKeepsAValueForALaterCall()
        Const sValueName As String = "ZalbeLorTestsValue"
        Dim oDesignKey As Microsoft.Win32.RegistryKey = RegCode.GetDesignRegistryKey()

        Try
            oDesignKey.SetValue(sValueName, "Office 2010")
            Assert.Equal("Office 2010", RegCode.GetDesignRegistryKey().GetValue(sValueName))
        Finally
            oDesignKey.DeleteValue(sValueName, False)
        End Try
    End Sub

End Class
