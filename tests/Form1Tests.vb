Imports System.Drawing
Imports System.Reflection
Imports FormattedTextEditorProblems

' Drives Form1 as the program builds it, shown under Xvfb, raising the editor's events as
' Windows Forms does.
Public Class Form1Tests
    Private form As Form1

    <SetUp> Public Sub ShowForm()
        form = New Form1()
        form.Show()
        Application.DoEvents()
    End Sub

    <TearDown> Public Sub CloseForm()
        form.Dispose()
    End Sub

    Private Sub Raise(ByVal eventName As String, ByVal e As EventArgs)
        GetType(Control).GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.UltraFormattedTextEditor1, New Object() {e})
    End Sub

    Private Function PointAt(ByVal position As Integer) As Point
        Return form.UltraFormattedTextEditor1.GetPositionFromCharIndex(position) + New Size(2, 2)
    End Function

    ' Drags text over the editor to the given position and drops it there, as the drag and drop
    ' loop does; returns the effect that DragOver chose.
    Private Function DropAt(ByVal position As Integer, ByVal text As String, ByVal keyState As Integer) As DragDropEffects
        Dim point As Point = form.UltraFormattedTextEditor1.PointToScreen(PointAt(position))
        Cursor.Position = point
        Dim e As New DragEventArgs(New DataObject(text), keyState, point.X, point.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
        Raise("DragOver", e)
        If e.Effect <> DragDropEffects.None Then Raise("DragDrop", e)
        Return e.Effect
    End Function

    ' Presses and releases the left button there; returns the selection length while it is down.
    Private Function Click(ByVal position As Integer) As Integer
        Dim point As Point = PointAt(position)
        Raise("MouseDown", New MouseEventArgs(MouseButtons.Left, 1, point.X, point.Y, 0))
        Dim length As Integer = form.UltraFormattedTextEditor1.EditInfo.SelectionLength
        Raise("MouseUp", New MouseEventArgs(MouseButtons.Left, 1, point.X, point.Y, 0))
        Return length
    End Function

    Private Function FirstLine() As String
        Return form.UltraFormattedTextEditor1.Text.Split(ControlChars.Cr)(0)
    End Function

    <Test> Public Sub StartShowsTheThreeLines()
        Assert.AreEqual("ONE TWO THREE" & vbCrLf & "FOUR FIVE SIX" & vbCrLf & "SEVEN EIGHT NINE" & vbCrLf, form.UltraFormattedTextEditor1.Text)
    End Sub

    <Test> Public Sub CaretMoveShowsTextAroundIt()
        form.UltraFormattedTextEditor1.EditInfo.SelectionStart = 5
        Assert.AreEqual("Text around cursor: E T | WO ", form.UltraLabel1.Text)
        ' Position 19 is after "FOUR", but Text counts two characters for the line break.
        form.UltraFormattedTextEditor1.EditInfo.SelectionStart = 19
        Assert.AreEqual("Text around cursor: OUR |  FI", form.UltraLabel1.Text)
    End Sub

    <Test> Public Sub ContextMenuShowsCursorPosition()
        form.UltraFormattedTextEditor1.EditInfo.SelectionStart = 7
        Dim menu As ContextMenuStrip = form.UltraFormattedTextEditor1.ContextMenuStrip
        menu.Show(form.UltraFormattedTextEditor1, New Point(5, 5))
        Assert.AreEqual("Cursor Position: 7", menu.Items(0).Text)
        menu.Close()
    End Sub

    <TestCase(0, "TWOONE  THREE")>
    <TestCase(8, "TWOONE TWO THREE")>
    Public Sub DraggedSelectionMovesOrCopiesWithCtrl(ByVal keyState As Integer, ByVal expected As String)
        form.UltraFormattedTextEditor1.EditInfo.SelectionStart = 4
        form.UltraFormattedTextEditor1.EditInfo.SelectionLength = 3
        Raise("MouseDown", New MouseEventArgs(MouseButtons.Left, 1, PointAt(5).X, PointAt(5).Y, 0))
        Assert.AreEqual(DragDropEffects.None, DropAt(5, "TWO", keyState))
        DropAt(0, "TWO", keyState)
        Raise("MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.AreEqual(expected, FirstLine())
    End Sub

    ' The first caret move after a selection keeps it for a press inside it; the second forgets it.
    <Test> Public Sub PressRestoresASelectionOnlyUntilTheSecondCaretMove()
        With form.UltraFormattedTextEditor1.EditInfo
            .SelectionStart = 4
            .SelectionLength = 3
            .SelectionLength = 0
            .SelectionStart = 10
            Assert.AreEqual(0, Click(5))
            .SelectionStart = 4
            .SelectionLength = 3
            .SelectionLength = 0
            Assert.AreEqual(3, Click(6))
        End With
    End Sub

    <Test> Public Sub TextFromOutsideIsInsertedAtTheCaret()
        DropAt(8, "new ", 0)
        Assert.AreEqual("ONE TWO new THREE", FirstLine())
    End Sub
End Class
