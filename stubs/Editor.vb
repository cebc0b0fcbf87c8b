' Stand-in for the third-party formatted text editor, appearance and label that the form uses:
' no registry serves them. It holds only the members that the form calls, built on Windows Forms.
Imports System.Reflection

Namespace Infragistics.Win

    Public Class Appearance
        Public ReadOnly Property FontData As New FontData
    End Class

    Public Class FontData
        Public Property BoldAsString As String
        Public Property ItalicAsString As String
        Public Property Name As String
        Public Property SizeInPoints As Single
        Public Property StrikeoutAsString As String
        Public Property UnderlineAsString As String
    End Class

End Namespace

Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label
    End Class

End Namespace

Namespace Infragistics.Win.FormattedLinkLabel

    Public Class EditStateChangedEventArgs
        Inherits EventArgs
    End Class

    ' A RichTextBox that holds one Lf for each line break, so that its own positions count one
    ' character per break, while Text gives CrLf for each.
    Public Class UltraFormattedTextEditor
        Inherits RichTextBox

        Private lastState As Point

        Public Event EditStateChanged(ByVal sender As Object, ByVal e As EditStateChangedEventArgs)

        Public ReadOnly Property EditInfo As New EditInfo(Me)

        ' Markup, with "<br/>" for a line break.
        Public WriteOnly Property Value As Object
            Set(ByVal value As Object)
                MyBase.Text = value.ToString().Replace("<br/>", vbLf)
            End Set
        End Property

        Public Shadows Property Text As String
            Get
                Return MyBase.Text.Replace(vbLf, vbCrLf)
            End Get
            ' Clearing first drops the applied colours, which Mono keeps when the same text is set.
            Set(ByVal value As String)
                Clear()
                MyBase.Text = value.Replace(vbCrLf, vbLf)
                RaiseEditStateChanged()
            End Set
        End Property

        Public WriteOnly Property Appearance As Appearance
            Set(ByVal value As Appearance)
                With value.FontData
                    Dim style As FontStyle = If(.BoldAsString = "True", FontStyle.Bold, 0) Or If(.ItalicAsString = "True", FontStyle.Italic, 0) Or _
                        If(.StrikeoutAsString = "True", FontStyle.Strikeout, 0) Or If(.UnderlineAsString = "True", FontStyle.Underline, 0)
                    Font = New Font(.Name, .SizeInPoints, style)
                End With
            End Set
        End Property

        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            MyBase.OnSelectionChanged(e)
            RaiseEditStateChanged()
        End Sub

        ' Raised once for each change of caret or selection.
        Friend Sub RaiseEditStateChanged()
            Dim state As New Point(SelectionStart, SelectionLength)
            If state <> lastState Then
                lastState = state
                RaiseEvent EditStateChanged(Me, New EditStateChangedEventArgs())
            End If
        End Sub
    End Class

    Public Class EditInfo
        Private ReadOnly editor As UltraFormattedTextEditor

        Friend Sub New(ByVal editor As UltraFormattedTextEditor)
            Me.editor = editor
        End Sub

        Public Property SelectionStart As Integer
            Get
                Return editor.SelectionStart
            End Get
            ' Moves the caret, clearing the selection; Mono's RichTextBox would otherwise keep the
            ' length that was last set in code, even after the selection changed.
            Set(ByVal value As Integer)
                editor.SelectionLength = 0
                editor.SelectionStart = value
                editor.RaiseEditStateChanged()
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return editor.SelectionLength
            End Get
            Set(ByVal value As Integer)
                editor.SelectionLength = value
                editor.RaiseEditStateChanged()
            End Set
        End Property

        Public Function GetCaretPositionFromMouseLocation(ByVal location As Point) As Integer
            Return editor.GetCharIndexFromPosition(location)
        End Function

        ' Applies "Background-color:#AARRGGBB;color:#AARRGGBB;" to the selection.
        Public Sub ApplyStyle(ByVal style As String, ByVal unused As Boolean)
            For Each declaration As String In style.Split(";"c)
                Dim parts() As String = declaration.Split(":"c)
                If parts.Length = 2 Then
                    Dim color As Color = Color.FromArgb(Convert.ToInt32(parts(1).Trim().TrimStart("#"c), 16))
                    If parts(0).Trim().ToLower() = "color" Then editor.SelectionColor = color Else SetSelectionBackColor(color)
                End If
            Next
        End Sub

        ' Mono's RichTextBox keeps SelectionBackColor without drawing it, so the colour is given to
        ' the document that it draws from.
        Private Sub SetSelectionBackColor(ByVal color As Color)
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
            Dim document As Object = GetType(TextBoxBase).GetField("document", flags).GetValue(editor)
            Dim toLineTag As MethodInfo = document.GetType().GetMethod("CharIndexToLineTag", flags)
            Dim first() As Object = {editor.SelectionStart, Nothing, Nothing, 0}
            Dim last() As Object = {editor.SelectionStart + editor.SelectionLength, Nothing, Nothing, 0}
            toLineTag.Invoke(document, first)
            toLineTag.Invoke(document, last)
            document.GetType().GetMethod("FormatText", flags).Invoke(document, _
                New Object() {first(1), first(3) + 1, last(1), last(3) + 1, Nothing, Color.Empty, color, 2})
            editor.Invalidate()
        End Sub

        ' Inserts text, with a Cr for each line break, at the caret and leaves the caret before it.
        Public Sub InsertValue(ByVal text As String)
            Dim start As Integer = editor.SelectionStart
            editor.SelectedText = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            SelectionStart = start
        End Sub

        Public Sub Cut()
            editor.Cut()
            editor.RaiseEditStateChanged()
        End Sub
    End Class

End Namespace
