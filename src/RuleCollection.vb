''' <summary>
''' Keeps Rule objects in insertion order, which sets their placeholder positions.
''' </summary>
Public Class RuleCollection
    Inherits CollectionBase

    Public Sub Add(ByVal Rule As Rule)
        Me.InnerList.Add(Rule)
    End Sub
End Class
