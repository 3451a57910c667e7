Imports System.Collections.Generic

''' <summary>
''' A generic list of cAccount objects whose Add simply forwards to List.Add.
''' </summary>
Public Class AccountCollection
    Inherits List(Of cAccount)

    Public Sub New()
    End Sub

    Overloads Sub Add(ByVal item As cAccount)
        MyBase.Add(item)
    End Sub
End Class
