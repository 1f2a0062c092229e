<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' LicenseManager's hooks and values are process-wide without locking, so the assembly disables
''' parallel tests and each test detaches or clears what it attached in Finally.
''' </summary>
Public Class LicenseManagerTests

    <Fact>
    Public Sub LoadLicenseHandsTheFileBytesToTheHandler()
        Dim received As Byte() = Nothing
        Dim handler As LicenseManager.LoadLicenseHandler = Sub(bytes) received = bytes
        AddHandler LicenseManager.LoadLicenseEvent, handler
        Dim path As String = IO.Path.GetTempFileName()
        Try
            Dim content As Byte() = {1, 2, 3, 250, 0, 7, 42}
            File.WriteAllBytes(path, content)
            LicenseManager.LoadLicense(path)
            Assert.Equal(content, received)

            ' An empty file makes LoadLicense size its array with bound -1, which must give an
            ' empty array rather than throw.
            File.WriteAllBytes(path, New Byte() {})
            LicenseManager.LoadLicense(path)
            Assert.Empty(received)
        Finally
            RemoveHandler LicenseManager.LoadLicenseEvent, handler
            File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub LoadLicenseReadsNothingWithoutAHandler()
        ' The file does not exist; with no handler attached LoadLicense never opens it, so no
        ' exception is raised.
        LicenseManager.LoadLicense(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".lic"))
    End Sub

    <Fact>
    Public Sub HooksReturnTheirHandlersAnswerAndRefuseWithoutOne()
        ' Before any delegate is assigned, the three hooks give their defaults: False, False and
        ' an empty string.
        Assert.False(LicenseManager.CheckConfirmationCode("HW-1", "CODE"))
        Assert.False(LicenseManager.ReactivateLicense("CODE"))
        Assert.Equal("", LicenseManager.InvalidateLicense())

        Dim seen As String = ""
        ' These hooks are plain shared delegate fields, so assigning replaces any earlier handler
        ' rather than adding one, and setting them to Nothing later restores the defaults.
        LicenseManager.CheckConfirmationCodeEventEvent = Function(hardwareID, code)
                                                             seen = hardwareID & "|" & code
                                                             Return code = "GOOD"
                                                         End Function
        LicenseManager.ReactivateLicenseEventEvent = Function(code) code = "AGAIN"
        LicenseManager.InvalidateLicenseEventEvent = Function() "REMOVED-1234"
        Try
            Assert.True(LicenseManager.CheckConfirmationCode("HW-1", "GOOD"))
            ' The bar-joined value shows both arguments reached the handler, in order.
            Assert.Equal("HW-1|GOOD", seen)
            Assert.False(LicenseManager.CheckConfirmationCode("HW-1", "BAD"))
            Assert.True(LicenseManager.ReactivateLicense("AGAIN"))
            Assert.False(LicenseManager.ReactivateLicense("OTHER"))
            Assert.Equal("REMOVED-1234", LicenseManager.InvalidateLicense())
        Finally
            LicenseManager.CheckConfirmationCodeEventEvent = Nothing
            LicenseManager.ReactivateLicenseEventEvent = Nothing
            LicenseManager.InvalidateLicenseEventEvent = Nothing
        End Try
    End Sub
End Class
