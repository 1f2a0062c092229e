''' <summary>
''' Shows the license reminder as a protected program would, then prints how it ended.
''' Arguments: the reminder's caption and text.
''' </summary>
Module Example

    Sub Main(ByVal args As String())
        LicenseEngine.Attach()
        Dim reminder As New Complaint()
        reminder.MessageBoxCaption = If(args.Length > 0, args(0), "License required")
        reminder.MessageBoxText = If(args.Length > 1, args(1), "This program is not licensed.")
        Dim result As System.Windows.Forms.DialogResult = reminder.ShowDialog()
        Console.WriteLine("DialogResult: " & result.ToString())
        Console.WriteLine("Licensed: " & LicenseManager.Licensed)
        Console.WriteLine("OpenCount: " & Complaint.OpenCount)
        Console.WriteLine("License bytes: " & LicenseManager.License.Length)
    End Sub
End Module
