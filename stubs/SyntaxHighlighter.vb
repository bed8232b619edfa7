' Stand-in for the SyntaxHighlighter editor control: a RichTextBox that colours keywords,
' comments, "strings" and integers, over the whole text and again whenever the text changes.
Imports System.Text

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

        ' The colours go in as one RTF text: colouring each match through the selection is far slower.
        Public Sub ProcessAllLines()
            If painting Then Return
            Dim source As String = Text
            Dim colours(source.Length) As Integer
            If keywordPattern IsNot Nothing Then Mark(colours, keywordPattern.Matches(source), 1)
            If Settings.EnableIntegers Then Mark(colours, Regex.Matches(source, "\b\d+\b"), 2)
            If Settings.EnableStrings Then Mark(colours, Regex.Matches(source, """[^""\n]*"""), 3)
            If Settings.EnableComments AndAlso Settings.Comment <> "" Then
                Mark(colours, Regex.Matches(source, Regex.Escape(Settings.Comment) & ".*"), 4)
            End If
            Dim rtf As New StringBuilder("{\rtf1\ansi{\colortbl ;")
            For Each c As Color In {Settings.KeywordColor, Settings.IntegerColor, Settings.StringColor, Settings.CommentColor}
                rtf.AppendFormat("\red{0}\green{1}\blue{2};", c.R, c.G, c.B)
            Next
            rtf.Append("}")
            For i As Integer = 0 To source.Length - 1
                If i = 0 OrElse colours(i) <> colours(i - 1) Then rtf.Append("\cf" & colours(i) & " ")
                Select Case source(i)
                    Case "\"c, "{"c, "}"c
                        rtf.Append("\" & source(i))
                    Case ChrW(10)
                        rtf.Append("\par" & vbLf)
                    Case ChrW(9)
                        rtf.Append("\tab ")
                    Case Else
                        If AscW(source(i)) > 127 Then rtf.Append("\u" & AscW(source(i)) & "?") Else rtf.Append(source(i))
                End Select
            Next
            Dim start As Integer = SelectionStart
            Dim length As Integer = SelectionLength
            painting = True
            Me.Rtf = rtf.Append("}").ToString()
            SelectAll()
            SelectionFont = Font
            [Select](start, length)
            painting = False
        End Sub

        Private Shared Sub Mark(ByVal colours() As Integer, ByVal found As MatchCollection, ByVal colour As Integer)
            For Each m As Match In found
                For i As Integer = m.Index To m.Index + m.Length - 1
                    colours(i) = colour
                Next
            Next
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            ProcessAllLines()
        End Sub

    End Class

End Namespace
