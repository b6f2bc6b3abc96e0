' Stand-in for the NTidy HTML library (not served by NuGet): only the members the program calls.
' The parsing is handed on to HtmlAgilityPack.
Imports HtmlAgilityPack

Namespace NTidy
    Public Class TidyStatus
    End Class

    Public Class TidyDocument
        Private _Html As New HtmlDocument
        Private _Encoding As String = ""

        Public Sub SetCharEncoding(ByVal Encoding As String)
            ' In this stub the encoding is only stored and never used, since LoadString takes text
            ' that is already decoded; in HTML Tidy, SetCharEncoding sets how input is read and
            ' how output is written.
            _Encoding = Encoding
        End Sub

        Public Function LoadString(ByVal Text As String) As TidyStatus
            _Html = New HtmlDocument
            _Html.LoadHtml(Text)
            Return New TidyStatus
        End Function

        ''' <summary>HtmlAgilityPack has repaired the markup while loading it.</summary>
        Public Function CleanAndRepair() As TidyStatus
            Return New TidyStatus
        End Function

        Public ReadOnly Property Body As TidyNode
            Get
                Dim b As HtmlNode = _Html.DocumentNode.SelectSingleNode("//body")
                Return New TidyNode(If(b, _Html.DocumentNode))
            End Get
        End Property
    End Class

    Public Class TidyNode
        Private ReadOnly _Node As HtmlNode

        Public Sub New(ByVal Node As HtmlNode)
            _Node = Node
        End Sub

        Private Function IsElement(ByVal Name As String) As Boolean
            Return _Node.NodeType = HtmlNodeType.Element AndAlso _Node.Name = Name
        End Function

        Public ReadOnly Property IsStrong As Boolean
            Get
                Return IsElement("strong")
            End Get
        End Property
        Public ReadOnly Property IsB As Boolean
            Get
                Return IsElement("b")
            End Get
        End Property
        Public ReadOnly Property IsTd As Boolean
            Get
                Return IsElement("td")
            End Get
        End Property
        Public ReadOnly Property IsLi As Boolean
            Get
                Return IsElement("li")
            End Get
        End Property
        Public ReadOnly Property IsH2 As Boolean
            Get
                Return IsElement("h2")
            End Get
        End Property

        ''' <summary>The node's inner markup.</summary>
        Public ReadOnly Property Value As String
            Get
                Return _Node.InnerHtml
            End Get
        End Property

        Public ReadOnly Property ChildNodes As List(Of TidyNode)
            Get
                Dim r As New List(Of TidyNode)
                For Each n As HtmlNode In _Node.ChildNodes
                    r.Add(New TidyNode(n))
                Next
                Return r
            End Get
        End Property

        ''' <summary>Nothing past the last node.</summary>
        Public ReadOnly Property NextSibling As TidyNode
            Get
                If _Node.NextSibling Is Nothing Then Return Nothing
                Return New TidyNode(_Node.NextSibling)
            End Get
        End Property
    End Class
End Namespace
