' Stand-in for the SyntaxHighlighter editor control: a RichTextBox that colours keywords,
' comments, "strings" and integers, over the whole text and again whenever the text changes.
Namespace SyntaxHighlighter

    Public Class SyntaxSettings
        Public Keywords As New List(Of String)
        Public Comment As String = ""
        Public KeywordColor As Color
        Public CommentColor As Color
        Public StringColor As Color
        Public IntegerColor As Color
        Public EnableComments As Boolean
        Public EnableIntegers As Boolean
        Public EnableStrings As Boolean
    End Class

    Public Class SyntaxRichTextBox
        Inherits RichTextBox

        Public ReadOnly Settings As New SyntaxSettings
        Private keywordPattern As Regex
        Private painting As Boolean

        Public Sub CompileKeywords()
            keywordPattern = New Regex("\b(" & String.Join("|", Settings.Keywords.Select(Function(k) Regex.Escape(k))) & ")\b")
        End Sub

        Public Sub ProcessAllLines()
            If painting Then Return
            painting = True
            Dim start As Integer = SelectionStart
            Dim length As Integer = SelectionLength
            SelectAll()
            SelectionColor = ForeColor
            If keywordPattern IsNot Nothing Then Colour(keywordPattern, Settings.KeywordColor)
            If Settings.EnableIntegers Then Colour(New Regex("\b\d+\b"), Settings.IntegerColor)
            If Settings.EnableStrings Then Colour(New Regex("""[^""\n]*"""), Settings.StringColor)
            If Settings.EnableComments AndAlso Settings.Comment <> "" Then
                Colour(New Regex(Regex.Escape(Settings.Comment) & ".*"), Settings.CommentColor)
            End If
            [Select](start, length)
            painting = False
        End Sub

        Private Sub Colour(ByVal pattern As Regex, ByVal tint As Color)
            For Each m As Match In pattern.Matches(Text)
                [Select](m.Index, m.Length)
                SelectionColor = tint
            Next
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            ProcessAllLines()
        End Sub

    End Class

End Namespace
