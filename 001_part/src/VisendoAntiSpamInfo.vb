' Loads version and licence details for a server executable once, when the object is built, and
' exposes them as properties. The constructor calls Getinformation. It reads the executable's
' version resource from the server path, then opens a local-machine registry key read-only and
' decodes dates and registration fields from it. The installation date, days left and expiry date
' are each stored as a binary double. A marker value decides whether the client count, licence key
' and registration date are also loaded.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports Microsoft.Win32


Public Class VisendoAntiSpamInfo

    ''' <summary>
    ''' Set only from the executable's version resource; callers can read these three but not change
    ''' them.
    ''' </summary>
    Private _version As String
    Private _language As String
    Private _type As String

    Private _clients As Integer
    Private _registered As Boolean
    Private _licencekey As String
    Private _expiredate As DateTime
    Private _registrationdate As DateTime
    Private _installationdate As DateTime
    ''' <summary>
    ''' Comes from a stored double rather than being computed from the dates.
    ''' </summary>
    Private _daysleft As Integer
    Public ReadOnly Property Version() As String
        Get
            Return _version
        End Get
    End Property
    Public ReadOnly Property Daysleft() As Integer
        Get
            Return _daysleft
        End Get
    End Property
    Public ReadOnly Property Language() As String
        Get
            Return _language
        End Get
    End Property
    Public ReadOnly Property Type() As String
        Get
            Return _type
        End Get
    End Property
    Public Property Clients() As Integer
        Get
            Return _clients
        End Get
        Set(ByVal Value As Integer)
            _clients = Value
        End Set
    End Property
    Public Property Registered() As Boolean
        Get
            Return _registered
        End Get
        Set(ByVal Value As Boolean)
            _registered = Value
        End Set
    End Property
    Public Property licencekey() As String
        Get
            Return _licencekey
        End Get
        Set(ByVal Value As String)
            _licencekey = Value
        End Set
    End Property
    Public Property Expiredate() As DateTime
        Get
            Return _expiredate
        End Get
        Set(ByVal Value As DateTime)
            _expiredate = Value
        End Set
    End Property
    Public Property Registrationdate() As DateTime
        Get
            Return _registrationdate
        End Get
        Set(ByVal Value As DateTime)
            _registrationdate = Value
        End Set
    End Property
    Public Property Installationdate() As DateTime
        Get
            Return _installationdate
        End Get
        Set(ByVal Value As DateTime)
            _installationdate = Value
        End Set
    End Property
    Public Sub New()
        Getinformation()
    End Sub
    ''' <summary>
    ''' Returns the instance itself after filling all fields in one pass; a failure at any step
    ''' leaves the later fields at their defaults.
    ''' </summary>
    Public Function Getinformation()
        Try

            Dim versionInfo As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(Globals.getServerpath() & "VisendoMCS.exe")
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\DALDAREX\VisendoAntiSpam\V1", False)
            _version = versionInfo.FileVersion.Replace(", ", ".")
            _language = versionInfo.Language
            _type = versionInfo.FileDescription

            Dim brValue As BinaryReader
            Dim byteValue As Byte()

            ' Each numbered value is a byte array whose first eight bytes BinaryReader reads as a
            ' little-endian double; FromOADate treats the whole part as days and the fraction as
            ' time of day.
            byteValue = CType(key.GetValue("1"), Byte())
            Dim stream As Stream = New MemoryStream(byteValue, False)
            brValue = New BinaryReader(stream)
            _installationdate = DateTime.FromOADate(brValue.ReadDouble)

            byteValue = CType(key.GetValue("2"), Byte())
            stream = New MemoryStream(byteValue, False)
            brValue = New BinaryReader(stream)
            ' CInt rounds to the nearest integer with ties to even, so 12.5 gives 12 and 13.6
            ' gives 14.
            _daysleft = CInt(brValue.ReadDouble)

            byteValue = CType(key.GetValue("3"), Byte())
            stream = New MemoryStream(byteValue, False)
            brValue = New BinaryReader(stream)
            _expiredate = DateTime.FromOADate(brValue.ReadDouble)

            ' The registration fields load only when this value matches the fixed number;
            ' otherwise they keep their defaults.
            If key.GetValue("vassVer") = 61637200 Then
                'Registered 
                _registered = True
                _clients = CInt(key.GetValue("4"))
                ' Both values are stored base64-encoded; the decoded date text is then parsed by
                ' CDate using the current culture.
                _licencekey = Globals.DecodeBase64(CStr(key.GetValue("00DA12")))
                _registrationdate = CDate(Globals.DecodeBase64(CStr(key.GetValue("00DC10"))))

            Else
                'Not registered
                _registered = False

            End If

            Return Me
        Catch ex As Exception

        End Try
    End Function


End Class
