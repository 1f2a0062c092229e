''' <summary>
''' Holds license state and host hooks in shared members only, since the private constructor
''' prevents instances. Host code assigns the public delegate fields or handles LoadLicenseEvent,
''' and the wrapper methods call them, returning an empty string or False when nothing is attached.
''' Loading by file name reads the whole file into bytes and hands them to the byte overload, which
''' raises the event. The properties are plain get/set pairs over the shared fields at the end, with
''' no checks, so any caller can overwrite any value at any time.
''' </summary>
Public Class LicenseManager

    Public Delegate Function InvalidateLicenseHandler() As String
    Public Delegate Function ConfirmationCodeHandler(ByVal harwareID As String, ByVal confirmationCode As String) As Boolean
    Public Delegate Sub LoadLicenseHandler(ByVal license As Byte())
    Public Delegate Function ReactivateLicenseHandler(ByVal code As String) As Boolean

    Private Sub New()
    End Sub

    ''' <summary>
    ''' A public field, so assigning replaces the current hook, and setting it to Nothing makes
    ''' InvalidateLicense return an empty string.
    ''' </summary>
    Public Shared InvalidateLicenseEventEvent As InvalidateLicenseHandler

    Public Shared Function InvalidateLicense() As String
        ' VB allows no Event whose delegate returns a value, so this hook is a shared delegate
        ' field under the name an event's hidden field would have, InvalidateLicenseEventEvent.
        ' With several handlers only the last one's result comes back. With none, the result is an
        ' empty string.
        If Not InvalidateLicenseEventEvent Is Nothing Then
            Return InvalidateLicenseEventEvent()
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Same field-as-hook pattern; with no handler CheckConfirmationCode returns False, so every
    ''' code is rejected by default.
    ''' </summary>
    Public Shared CheckConfirmationCodeEventEvent As ConfirmationCodeHandler

    Public Shared Function CheckConfirmationCode(ByVal harwareID As String, ByVal confirmationCode As String) As Boolean
        If Not CheckConfirmationCodeEventEvent Is Nothing Then
            Return CheckConfirmationCodeEventEvent(harwareID, confirmationCode)
        End If
        Return False
    End Function

    ''' <summary>
    ''' A real event is possible here because the delegate returns nothing; VB backs it with the
    ''' hidden field LoadLicenseEventEvent used by the file-name overload.
    ''' </summary>
    Public Shared Event LoadLicenseEvent As LoadLicenseHandler

    Public Shared Sub LoadLicense(ByVal license As Byte())
        ' RaiseEvent does nothing when no handler is attached, so the bytes are then dropped.
        RaiseEvent LoadLicenseEvent(license)
    End Sub

    ''' <summary>
    ''' With no handler ReactivateLicense returns False.
    ''' </summary>
    Public Shared ReactivateLicenseEventEvent As ReactivateLicenseHandler

    Public Shared Function ReactivateLicense(ByVal code As String) As Boolean
        If Not ReactivateLicenseEventEvent Is Nothing Then
            Return ReactivateLicenseEventEvent(code)
        End If
        Return False
    End Function

    Public Shared Sub LoadLicense(ByVal filename As String)
        ' Testing the event's hidden field first means the file is not even opened when nothing
        ' would receive its contents.
        If Not LoadLicenseEventEvent Is Nothing Then
            Dim stream As New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            ' VB array bounds give the upper index, so Length - 1 yields exactly Length elements;
            ' a 512-byte file gives license(511), and an empty file gives license(-1), a
            ' zero-length array.
            Dim license(CInt(stream.Length - 1)) As Byte
            stream.Read(license, 0, license.Length)
            ' The stream is closed before the handlers run, so they do not see the file still open
            ' for reading here.
            stream.Close()
            ' Overload resolution on the Byte() argument picks the event-raising LoadLicense, not
            ' this one.
            LoadLicense(license)
        End If
    End Sub

    ''' <summary>
    ''' Only stored here; nothing in this class sets it from the hooks' results.
    ''' </summary>
    Public Shared Property Licensed() As Boolean
        Get
            Return m_Licensed
        End Get
        Set(ByVal value As Boolean)
            m_Licensed = value
        End Set
    End Property

    Public Shared Property HardwareID() As String
        Get
            Return m_HardwareID
        End Get
        Set(ByVal value As String)
            m_HardwareID = value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from HardwareID; both start at the same placeholder text, so they compare equal
    ''' until one is set.
    ''' </summary>
    Public Shared Property License_HardwareID() As String
        Get
            Return m_License_HardwareID
        End Get
        Set(ByVal value As String)
            m_License_HardwareID = value
        End Set
    End Property

    Public Shared Property Evaluation_Lock_Enabled() As Boolean
        Get
            Return m_Evaluation_Lock_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Evaluation_Lock_Enabled = value
        End Set
    End Property

    Public Shared Property Expiration_Date_Lock_Enable() As Boolean
        Get
            Return m_Expiration_Date_Lock_Enable
        End Get
        Set(ByVal value As Boolean)
            m_Expiration_Date_Lock_Enable = value
        End Set
    End Property

    Public Shared Property Number_Of_Uses_Lock_Enable() As Boolean
        Get
            Return m_Number_Of_Uses_Lock_Enable
        End Get
        Set(ByVal value As Boolean)
            m_Number_Of_Uses_Lock_Enable = value
        End Set
    End Property

    Public Shared Property Number_Of_Instances_Lock_Enable() As Boolean
        Get
            Return m_Number_Of_Instances_Lock_Enable
        End Get
        Set(ByVal value As Boolean)
            m_Number_Of_Instances_Lock_Enable = value
        End Set
    End Property

    Public Shared Property Hardware_Lock_Enabled() As Boolean
        Get
            Return m_Hardware_Lock_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Hardware_Lock_Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Its unit follows Evaluation_Type: days for Trial_Days, minutes for Runtime_Minutes.
    ''' </summary>
    Public Shared Property Evaluation_Time() As Integer
        Get
            Return m_Evaluation_Time
        End Get
        Set(ByVal value As Integer)
            m_Evaluation_Time = value
        End Set
    End Property

    Public Shared Property Evaluation_Time_Current() As Integer
        Get
            Return m_Evaluation_Time_Current
        End Get
        Set(ByVal value As Integer)
            m_Evaluation_Time_Current = value
        End Set
    End Property

    Public Shared Property Number_Of_Uses_Current() As Integer
        Get
            Return m_Number_Of_Uses_Current
        End Get
        Set(ByVal value As Integer)
            m_Number_Of_Uses_Current = value
        End Set
    End Property

    Public Shared Property Number_Of_Uses() As Integer
        Get
            Return m_Number_Of_Uses
        End Get
        Set(ByVal value As Integer)
            m_Number_Of_Uses = value
        End Set
    End Property

    Public Shared Property Number_Of_Instances() As Integer
        Get
            Return m_Number_Of_Instances
        End Get
        Set(ByVal value As Integer)
            m_Number_Of_Instances = value
        End Set
    End Property

    Public Shared Property Evaluation_Type() As EvaluationType
        Get
            Return m_Evaluation_Type
        End Get
        Set(ByVal value As EvaluationType)
            m_Evaluation_Type = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored array itself, so changing its elements changes the shared license bytes.
    ''' </summary>
    Public Shared Property License() As Byte()
        Get
            Return m_License
        End Get
        Set(ByVal value As Byte())
            m_License = value
        End Set
    End Property

    Public Shared Property Expiration_Date() As Date
        Get
            Return m_Expiration_Date
        End Get
        Set(ByVal value As Date)
            m_Expiration_Date = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the one shared SortedList, so entries added through it are seen by every caller.
    ''' </summary>
    Public Shared Property KeyValueList() As SortedList
        Get
            Return m_KeyValueList
        End Get
        Set(ByVal value As SortedList)
            m_KeyValueList = value
        End Set
    End Property

    Private Shared m_Licensed As Boolean = False
    Private Shared m_Evaluation_Lock_Enabled As Boolean = False
    Private Shared m_Expiration_Date_Lock_Enable As Boolean = False
    Private Shared m_Number_Of_Uses_Lock_Enable As Boolean = False
    Private Shared m_Number_Of_Instances_Lock_Enable As Boolean = False
    Private Shared m_Hardware_Lock_Enabled As Boolean = False
    Private Shared m_Evaluation_Time As Integer = 0
    Private Shared m_Evaluation_Time_Current As Integer = 0
    Private Shared m_HardwareID As String = "####-####-####-####-####"
    Private Shared m_License_HardwareID As String = "####-####-####-####-####"
    ''' <summary>
    ''' Number_Of_Uses and Number_Of_Uses_Current both start at 1.
    ''' </summary>
    Private Shared m_Number_Of_Uses As Integer = 1
    Private Shared m_Number_Of_Instances As Integer = 0
    Private Shared m_Number_Of_Uses_Current As Integer = 1
    Private Shared m_Evaluation_Type As EvaluationType = EvaluationType.Trial_Days
    ''' <summary>
    ''' Date.Now is read once, when the shared fields are initialized, so the default expiration is
    ''' that moment and does not move afterwards.
    ''' </summary>
    Private Shared m_Expiration_Date As Date = Date.Now
    Private Shared m_KeyValueList As New SortedList
    ''' <summary>
    ''' An empty array rather than Nothing, so License returns a zero-length array before any load.
    ''' </summary>
    Private Shared m_License() As Byte = {}
End Class

Namespace ZendaRo.Licensing
    Public Class DoNotObfuscate
        Inherits Attribute

        Public Sub New()
        End Sub
    End Class
End Namespace
