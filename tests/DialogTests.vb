''' <summary>
''' Drives the license dialogs through real modal showings: ShowAndRun hooks the form's Shown event
''' so the test's action runs inside the modal loop, then returns whatever ShowDialog produced. Find
''' locates a control by name anywhere in the form's control tree. Each action reads or fills
''' controls, clicks a button or closes the form, and the assertions run afterwards on captured
''' values, the dialog result, Complaint.OpenCount or the written key file. The key-file test swaps
''' the shared LicenseManager.HardwareID and restores it in Finally.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' Shows the form modally and runs the action once it is on screen.
    ''' </summary>
    Private Shared Function ShowAndRun(ByVal form As Form, ByVal action As Action) As DialogResult
        ' Shown fires once the form is on screen while ShowDialog is still blocking, so the action
        ' must close the form or click a closing button, or ShowDialog never returns.
        AddHandler form.Shown, Sub() action()
        ' A modal form is only hidden when closed, so Using disposes it after ShowDialog returns.
        Using form
            Return form.ShowDialog()
        End Using
    End Function

    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' Passing True also searches nested containers; Single throws when the name matches no
        ' control or several, and DirectCast throws when the control is not a T.
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    <Fact>
    Public Sub ReminderShowsCaptionTextAndInstructionsAndCountsEachShowing()
        Dim reminder As New ZendaRo.Licensing.Complaint()
        reminder.MessageBoxCaption = "Trial expired"
        reminder.MessageBoxText = "Your trial has ended."
        ' OpenCount is shared across tests, so the check compares against the count taken here
        ' rather than a fixed number.
        Dim before As Integer = ZendaRo.Licensing.Complaint.OpenCount
        Dim title As String = "", label As String = "", text As String = ""
        ' The values are captured while the form is still shown, before ShowAndRun disposes it.
        ShowAndRun(reminder, Sub()
                                 title = reminder.Text
                                 label = Find(Of Label)(reminder, "Label1").Text
                                 text = Find(Of TextBox)(reminder, "TextBox1").Text
                                 reminder.Close()
                             End Sub)
        Assert.Equal("Trial expired", title)
        Assert.Equal("Trial expired", label)
        ' The expected text is the given text, a blank line, then three numbered steps.
        Assert.StartsWith("Your trial has ended." & vbCrLf & vbCrLf & "1. Click on ""Purchase License""", text)
        Assert.Contains("2. Click on ""Generate Key File""", text)
        Assert.EndsWith("3. Click on ""Install License"" to install the license file.", text)
        Assert.Equal(before + 1, ZendaRo.Licensing.Complaint.OpenCount)

        ' A second reminder with no caption or text set must still raise the count by exactly one.
        Dim again As New ZendaRo.Licensing.Complaint()
        ShowAndRun(again, Sub() again.Close())
        Assert.Equal(before + 2, ZendaRo.Licensing.Complaint.OpenCount)
    End Sub

    <Fact>
    Public Sub PurchaseLicenseGivesYesAndCloseGivesCancel()
        Dim purchase As New ZendaRo.Licensing.Complaint()
        Assert.Equal(DialogResult.Yes, ShowAndRun(purchase, Sub() Find(Of Button)(purchase, "Button1").PerformClick()))
        Dim closing As New ZendaRo.Licensing.Complaint()
        Assert.Equal(DialogResult.Cancel, ShowAndRun(closing, Sub() Find(Of Button)(closing, "Button4").PerformClick()))
    End Sub

    <Fact>
    Public Sub GenerateWritesTheKeyFileIntoTheFolderTyped()
        ' A fresh folder per run means the *.key search can only find the file this test wrote.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Dim oldID As String = LicenseManager.HardwareID
        LicenseManager.HardwareID = "ABCD-1234-EF56-7890-0000"
        Try
            Dim form As New Forms.InstallLicenseForm()
            Dim result As DialogResult = ShowAndRun(form, Sub()
                                                              Find(Of TextBox)(form, "TextBox2").Text = "Ada Lovelace"
                                                              Find(Of TextBox)(form, "TextBox3").Text = "ada@example.org"
                                                              Find(Of TextBox)(form, "TextBox4").Text = folder
                                                              Find(Of Button)(form, "Button1").PerformClick()
                                                          End Sub)
            Assert.Equal(DialogResult.OK, result)
            ' The key file holds three lines: hardware ID, name and email address, in that order.
            Assert.Equal({"ABCD-1234-EF56-7890-0000", "Ada Lovelace", "ada@example.org"},
                         File.ReadAllLines(Directory.GetFiles(folder, "*.key").Single()))
        Finally
            LicenseManager.HardwareID = oldID
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
