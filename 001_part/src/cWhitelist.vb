''' <summary>
''' Fills the list with whitelist entries read from the configuration store, where each getter
''' selects one of two named lists. Each getter sets Globals.Method and Globals.Command before
''' calling Globals.getConfigField, so those shared values decide what is fetched. Both getters
''' append to the current contents and return the same instance, so a second call adds every entry
''' again. Each key becomes an entry name and each value its email. Any item that is not a
''' DictionaryEntry fails the loop's cast.
''' </summary>
Public Class cWhitelist
    Inherits List(Of WhitelistEntry)
    Public Sub Add(ByVal item As WhitelistEntry)
        MyBase.Add(item)
    End Sub

    Public Overloads Function getWhitelist() As cWhitelist
        Globals.Method = "get"
        Globals.Command = "VisendoAntispam.Whitelist"
        For Each entry As DictionaryEntry In CType(Globals.getConfigField("", "", "", ""), IEnumerable)
            Add(New WhitelistEntry(CStr(entry.Key), CStr(entry.Value)))
        Next entry
        Return Me
    End Function
    Public Overloads Function getPublicWhitelist() As cWhitelist
        Globals.Method = "get"
        Globals.Command = "VisendoAntispam.PublicWhitelist"
        For Each entry As DictionaryEntry In CType(Globals.getConfigField("", "", "", ""), IEnumerable)
            Add(New WhitelistEntry(CStr(entry.Key), CStr(entry.Value)))
        Next entry
        Return Me
    End Function
End Class

Public Class WhitelistEntry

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

    Public Sub New()

    End Sub
    Public Sub New(ByVal Wname As String, ByVal WEmail As String)
        _name = Wname
        _email = WEmail
    End Sub

End Class
