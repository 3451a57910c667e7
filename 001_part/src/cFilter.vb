''' <summary>
''' The blocked words (keywords) with the spam probability each one adds, read through the
''' settings channel.
''' </summary>
Public Class cFilter

    Class Keywordlist
        Inherits List(Of Keyword)

        ''' <summary>The public keyword list; each entry is a word and its probability in percent.</summary>
        Function getPublicKeywordlist() As Keywordlist
            Globals.Method = "get"
            Globals.Command = "VisendoAntispam.PublicKeywords"
            For Each entry As DictionaryEntry In CType(Globals.getConfigField("", "", "", ""), IEnumerable)
                Add(New Keyword(CStr(entry.Key), CInt(entry.Value)))
            Next entry
            Return Me
        End Function
    End Class

    Class Keyword
        Private _keyword As String
        Private _propability As Integer

        Property Keyword() As String
            Get
                Return _keyword
            End Get
            Set(ByVal value As String)
                _keyword = value
            End Set
        End Property

        Property Propability() As Integer
            Get
                Return _propability
            End Get
            Set(ByVal value As Integer)
                _propability = value
            End Set
        End Property

        Sub New(ByVal word As String, ByVal wordpropability As Integer)
            _keyword = word
            _propability = wordpropability
        End Sub
    End Class

End Class
