' Adds drag-and-drop of selected text inside the formatted text editor and shows caret details.
' EditStateChanged remembers the last non-empty selection. MouseDown re-selects it when a left
' click lands inside it, paints it in highlight colours and arms a drag. The first MouseMove with
' the left button then starts the drag. DragOver and DragDrop place the caret, choose copy or
' move, insert the text and, for a move, cut the original. MouseUp clears the highlight state.
Imports Infragistics.Win.UltraWinToolbars
Public Class Form1

#Region "private members"

    ''' <summary>
    ''' Last non-empty selection as recorded by EditStateChanged, and later read by MouseDown.
    ''' </summary>
    Private iPreviousSelectionLength As Integer = 0
    Private iPreviousSelectionStart As Integer = 0
    ''' <summary>
    ''' Range that MouseDown painted as highlighted; the drag source for MouseMove, DragOver and
    ''' DragDrop. A length of zero means no highlight is active.
    ''' </summary>
    Private iHighlightStart As Integer = 0
    Private iHighlightLength As Integer = 0
    ''' <summary>
    ''' Set by MouseDown and cleared by the next MouseMove, so a single press starts at most one
    ''' drag.
    ''' </summary>
    Private bAllowDragDrop As Boolean = False
    ''' <summary>
    ''' Lets the saved selection survive the first event that collapses it, so a click that clears
    ''' the selection can still find it.
    ''' </summary>
    Private bResetPrevious As Boolean = False

#End Region

#Region "Private Events"

    ''' <summary>
    ''' Shows up to three characters on each side of the caret, with line feeds shown as "#". For
    ''' example, a caret at 1 takes Substring(0, 1) before it.
    ''' </summary>
    Private Sub ShowTextAroundCursor(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraFormattedTextEditor1.EditStateChanged
        Dim iSelStart As Integer = UltraFormattedTextEditor1.EditInfo.SelectionStart
        Me.UltraLabel1.Text = ("Text around cursor: " & _
            Me.UltraFormattedTextEditor1.Text.Substring(System.Math.Max(iSelStart - 3, 0), System.Math.Min(iSelStart, 3)) & _
            " | " & _
            Me.UltraFormattedTextEditor1.Text.Substring(iSelStart, System.Math.Min(3, Me.UltraFormattedTextEditor1.Text.Length - iSelStart))).Replace(ControlChars.Lf, "#")
    End Sub

    Private Sub UltraToolbarsManager1_BeforeToolDropdown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolDropdownEventArgs) Handles UltraToolbarsManager1.BeforeToolDropdown
        ' Tools(1)'s caption is refreshed just before a dropdown opens, so it reflects the caret
        ' at that moment.
        Me.UltraToolbarsManager1.Tools(1).SharedProps.Caption = "Cursor Position: " & UltraFormattedTextEditor1.EditInfo.SelectionStart
    End Sub

    Private Sub UltraFormattedTextEditor1_EditStateChanged(ByVal sender As Object, ByVal e As Infragistics.Win.FormattedLinkLabel.EditStateChangedEventArgs) Handles UltraFormattedTextEditor1.EditStateChanged
        ' With a selection length of 0, nothing is recorded unless the previous event also had
        ' length 0. That later event stores length 0 and so forgets the selection.
        Dim bIsSelection As Boolean = bResetPrevious Or UltraFormattedTextEditor1.EditInfo.SelectionLength > 0

        If bIsSelection = True Then
            Me.iPreviousSelectionLength = UltraFormattedTextEditor1.EditInfo.SelectionLength
            Me.iPreviousSelectionStart = UltraFormattedTextEditor1.EditInfo.SelectionStart
            Me.bResetPrevious = False
        End If
        If Me.UltraFormattedTextEditor1.EditInfo.SelectionLength = 0 Then
            Me.bResetPrevious = True
        End If
    End Sub

    Private Sub UltraFormattedTextEditor1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraFormattedTextEditor1.MouseDown
        Me.bAllowDragDrop = False
        ' Only a left click inside the remembered range counts; its end position is included.
        If (e.Button = MouseButtons.Left AndAlso Me.iPreviousSelectionLength > 0) Then
            Dim iPos As Integer = Me.UltraFormattedTextEditor1.EditInfo.GetCaretPositionFromMouseLocation(e.Location)
            If (iPos >= Me.iPreviousSelectionStart AndAlso iPos <= Me.iPreviousSelectionStart + Me.iPreviousSelectionLength) Then
                Me.iHighlightStart = Me.iPreviousSelectionStart
                Me.iHighlightLength = Me.iPreviousSelectionLength
                With Me.UltraFormattedTextEditor1.EditInfo
                    .SelectionStart = Me.iHighlightStart
                    .SelectionLength = Me.iHighlightLength
                    ' Re-applies the system highlight colours as a style, because the real
                    ' selection is lost on the click. Hex of ToArgb yields eight digits, with
                    ' alpha first.
                    .ApplyStyle("Background-color:#" & Hex(System.Drawing.SystemColors.Highlight.ToArgb()) & _
                        ";color:#" & Hex(System.Drawing.SystemColors.HighlightText.ToArgb()) & ";", False)
                End With
                Me.bAllowDragDrop = True
                ' Resets the saved selection so a later click can't reuse it.
                Me.iPreviousSelectionStart = 0
                Me.iPreviousSelectionLength = 0
            End If
        End If
    End Sub

    Private Sub UltraFormattedTextEditor1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraFormattedTextEditor1.MouseMove
        If (Me.bAllowDragDrop = True AndAlso e.Button = MouseButtons.Left AndAlso Me.iHighlightLength > 0) Then
            Dim iPos As Integer = Me.UltraFormattedTextEditor1.EditInfo.GetCaretPositionFromMouseLocation(e.Location)
            ' Disarms before the range check, so a move outside the range cancels the drag for
            ' this press.
            Me.bAllowDragDrop = False
            If (iPos >= Me.iHighlightStart AndAlso iPos <= Me.iHighlightStart + Me.iHighlightLength) Then
                ' CRLF is turned into CR so each line break counts as one character, keeping the
                ' editor's start and length aligned with the string.
                Me.DoDragDrop(Me.UltraFormattedTextEditor1.Text.Replace(ControlChars.CrLf, ControlChars.Cr).Substring(Me.iHighlightStart, Me.iHighlightLength), DragDropEffects.Copy Or DragDropEffects.Move)
            End If
        End If
    End Sub

    Private Sub UltraFormattedTextEditor1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles UltraFormattedTextEditor1.DragOver
        Try
            If e.Data.GetDataPresent(DataFormats.StringFormat) = True Then
                ' Moves the caret to follow the mouse, so DragDrop inserts at the caret.
                Dim iPos As Integer = Me.UltraFormattedTextEditor1.EditInfo.GetCaretPositionFromMouseLocation(UltraFormattedTextEditor1.PointToClient(System.Windows.Forms.Control.MousePosition))
                Me.UltraFormattedTextEditor1.EditInfo.SelectionStart = iPos
                Me.UltraFormattedTextEditor1.EditInfo.SelectionLength = 0
                ' Dropping inside the dragged range itself is refused.
                If (Me.iHighlightLength > 0 AndAlso iPos >= Me.iHighlightStart AndAlso iPos <= Me.iHighlightStart + Me.iHighlightLength) Then
                    e.Effect = DragDropEffects.None
                Else
                    ' KeyState bit 8 is the Ctrl key: Ctrl copies, otherwise the text moves.
                    If ((e.KeyState And 8) = 8) Then
                        e.Effect = DragDropEffects.Copy
                    Else
                        e.Effect = DragDropEffects.Move
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub UltraFormattedTextEditor1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles UltraFormattedTextEditor1.DragDrop
        Try
            If e.Data.GetDataPresent(DataFormats.StringFormat) = True Then
                Dim oText As Object = e.Data.GetData(DataFormats.StringFormat)
                Dim iInsertPos As Integer = Me.UltraFormattedTextEditor1.EditInfo.SelectionStart
                Me.UltraFormattedTextEditor1.EditInfo.InsertValue(oText.ToString())
                ' Selects the newly inserted text.
                Me.UltraFormattedTextEditor1.EditInfo.SelectionLength = oText.ToString().Length

                If (e.Effect And DragDropEffects.Move) = DragDropEffects.Move Then
                    ' If the drop lands before the original, the original shifts right by its
                    ' length. For example, with a highlight at 10 of length 5 and a drop at 2, the
                    ' original now starts at 15.
                    If iInsertPos > Me.iHighlightStart Then
                        iInsertPos = iInsertPos - Me.iHighlightLength
                    Else
                        Me.iHighlightStart = Me.iHighlightStart + Me.iHighlightLength
                    End If
                    Me.UltraFormattedTextEditor1.EditInfo.SelectionStart = Me.iHighlightStart
                    Me.UltraFormattedTextEditor1.EditInfo.SelectionLength = Me.iHighlightLength
                    ' Removes the original text, which completes the move.
                    Me.UltraFormattedTextEditor1.EditInfo.Cut()
                End If
                oText = Nothing
            End If
        Catch
        End Try
    End Sub

    Private Sub UltraFormattedTextEditor1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraFormattedTextEditor1.MouseUp
        If Me.iHighlightLength > 0 Then
            Me.iHighlightStart = 0
            Me.iHighlightLength = 0
            ' Reassigning the text to itself is used to drop the temporary highlight style applied
            ' in MouseDown.
            Me.UltraFormattedTextEditor1.Text = Me.UltraFormattedTextEditor1.Text
        End If
    End Sub

#End Region

End Class
