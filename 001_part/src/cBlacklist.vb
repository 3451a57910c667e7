''' <summary>
''' The blocked senders, own or public, read through the settings channel like cWhitelist.
''' </summary>
Public Class cBlacklist
    Inherits List(Of BlacklistEntry)
    Public Overloads Sub Add(ByVal item As BlacklistEntry)
        MyBase.Add(item)
    End Sub

    ''' <summary>
    ''' Appends to this list instead of replacing it, so a second call, or a call to
    ''' getPublicBlacklist on the same instance, adds further entries. The shared Globals.Method and
    ''' Globals.Command must be set first because they choose the section that getConfigField reads.
    ''' Each key becomes Name and each value becomes Email.
    ''' </summary>
    Public Function getBlacklist() As cBlacklist
        Globals.Method = "get"
        Globals.Command = "VisendoAntispam.Blacklist"
        ' Every element must be a DictionaryEntry, or the loop variable's cast throws
        ' InvalidCastException.
        For Each entry As DictionaryEntry In CType(Globals.getConfigField("", "", "", ""), IEnumerable)
            Add(New BlacklistEntry(CStr(entry.Key), CStr(entry.Value)))
        Next entry
        Return Me
    End Function
    ''' <summary>
    ''' Works like getBlacklist, but reads the VisendoAntispam.PublicBlacklist section.
    ''' </summary>
    Public Function getPublicBlacklist() As cBlacklist
        Globals.Method = "get"
        Globals.Command = "VisendoAntispam.PublicBlacklist"
        For Each entry As DictionaryEntry In CType(Globals.getConfigField("", "", "", ""), IEnumerable)
            Add(New BlacklistEntry(CStr(entry.Key), CStr(entry.Value)))
        Next entry
        Return Me
    End Function
End Class

Public Class BlacklistEntry

    Private _name As String
    Private _email As String

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Email() As String
        Get
            Return _email
        End Get
        Set(ByVal value As String)
            _email = value
        End Set
    End Property

    Public Sub New(ByVal BName As String, ByVal BEmail As String)
        _name = BName
        _email = BEmail
    End Sub

End Class
