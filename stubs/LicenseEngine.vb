''' <summary>
''' Stand-in for the license engine that a protected program carries (the protection tool's
''' runtime, which can't be had here). It handles LoadLicenseEvent only: it keeps the bytes it
''' gets in LicenseManager.License and refuses them, so LicenseManager.Licensed stays False.
''' </summary>
Public Class LicenseEngine

    Public Shared Sub Attach()
        AddHandler LicenseManager.LoadLicenseEvent, AddressOf LoadLicense
    End Sub

    Private Shared Sub LoadLicense(ByVal license As Byte())
        LicenseManager.License = license
        LicenseManager.Licensed = False
    End Sub
End Class
