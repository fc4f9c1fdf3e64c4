''' <summary>
''' Stores rulesets keyed by their name at the time of Add, so a duplicate name throws, and so does
''' a lookup of an absent name.
''' </summary>
Public Class RulesetCollection
    Private oInnerlist As New Collection()

    Public Sub Add(ByVal Ruleset As Ruleset)
        oInnerlist.Add(Ruleset, Ruleset.RulesetName)
    End Sub

    Default Public ReadOnly Property Item(ByVal RulesetName As String) As Ruleset
        Get
            Return CType(oInnerlist(RulesetName), Ruleset)
        End Get
    End Property

    Public ReadOnly Property Items() As Collection
        Get
            Return oInnerlist
        End Get
    End Property
End Class
