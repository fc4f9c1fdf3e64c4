''' <summary>
''' Holds one rule parsed from a comma-separated 'N&lt;name index&gt;, &lt;character index&gt;,
''' &lt;ruleset name&gt;' string. Spaces and 'N' are trimmed from both ends of the first part, every
''' part is trimmed, and the first two are converted to integers by implicit conversion, so text
''' that is not numeric, or fewer than three parts, throws. A name index of 9 marks the surname
''' rule.
''' </summary>
Public Class Rule
    Private _NameIndex As Int32 = 0
    Private _CharacterIndex As Int32 = 0
    Private _Ruleset As String = ""

    Public Sub New()
        ' Default constructor
    End Sub

    Public Sub New(ByVal Rule As String)
        ' NAME-INDEX,LETTER-INDEX,RULESET
        Dim sRule As String()
        Dim iPart As Integer

        sRule = Rule.Split(New Char() {","c})

        sRule(0) = sRule(0).Trim(" "c, "N"c)

        For iPart = 0 To sRule.Length - 1
            sRule(iPart) = sRule(iPart).Trim()
        Next iPart

        _NameIndex = sRule(0)
        _CharacterIndex = sRule(1)
        _Ruleset = sRule(2)
    End Sub

    Public ReadOnly Property IsSurname() As Boolean
        Get
            Return (_NameIndex = 9)
        End Get
    End Property

    Public Property NameIndex() As Int32
        Get
            Return _NameIndex
        End Get
        Set(ByVal value As Int32)
            _NameIndex = value
        End Set
    End Property

    Public Property CharacterIndex() As Int32
        Get
            Return _CharacterIndex
        End Get
        Set(ByVal value As Int32)
            _CharacterIndex = value
        End Set
    End Property

    Public Property Ruleset() As String
        Get
            Return _Ruleset
        End Get
        Set(ByVal value As String)
            _Ruleset = value
        End Set
    End Property
End Class
