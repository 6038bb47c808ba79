Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.Win.C1Ribbon

''' <summary>
''' A single combo lives in the grid's own Controls, so its bounds are in grid client coordinates,
''' and StartEditing reuses it for each cell.
''' </summary>
Public Class EditorCombo
    Inherits C1.Win.C1List.C1Combo

    Private WithEvents _owner As C1FlexGrid
    Private _row, _col As Integer
    Private _cancel As Boolean

    Public Sub New(ByVal owner As C1FlexGrid)

        ' initialize the control
        Me.Visible = False
        Me.AutoSize = False
        MyBase.BackColor = Color.Beige
        _cancel = False

        ' store reference to owner grid
        _owner = owner

        ' add ourselves to the owner grid's controls
        _owner.Controls.Add(Me)

    End Sub

    ' start editing the specified cell
    Public Sub StartEditing(ByVal row As Integer, ByVal col As Integer)

        ' save coordinates to restore later
        Me._row = row
        Me._col = col
        ' Reset for each edit so an earlier Escape cannot block this commit.
        Me._cancel = False

        ' position control and display cell text
        Dim rc As Rectangle = _owner.GetCellRect(row, col, True)
        rc.Width -= 1
        rc.Height -= 1
        MyBase.Bounds = rc
        MyBase.Text = ""
        If _owner.Item(row, col) IsNot Nothing Then
            MyBase.Text = _owner.Item(row, col).ToString()
        End If
        MyBase.Select(Me.Text.Length, 0)

        ' show control and set focus to it
        MyBase.Visible = True
        MyBase.Select()

    End Sub

    ' update control position when grid is scrolled
    Public Sub UpdatePosition()

        ' get the cell rectangle
        Dim rc As Rectangle = _owner.GetCellRect(Me._row, Me._col, False)

        ' hide the control if the cell is not visible
        Dim rcGrid As Rectangle = _owner.ClientRectangle
        ' Clip to the area right of the fixed columns and below the fixed rows, so the editor
        ' never covers headers.
        rcGrid.X = _owner.Cols(_owner.Cols.Fixed).Left
        rcGrid.Y = _owner.Rows(_owner.Rows.Fixed).Top
        rcGrid.Width -= rcGrid.X
        rcGrid.Height -= rcGrid.Y
        rc = Rectangle.Intersect(rc, rcGrid)
        ' Shrink only non-empty sizes so width and height never go negative.
        If rc.Width > 0 Then rc.Width -= 1
        If rc.Height > 0 Then rc.Height -= 1
        MyBase.Bounds = rc
    End Sub

    ' commit the cell content when the editor loses focus
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        MyBase.OnLeave(e)

        ' if the user selected an item in the list, accept it
        If _cancel = False And MyBase.SelectedIndex > -1 Then
            ' this code assumes the owner grid is a C1FlexGrid
            _owner(Me._row, Me._col) = MyBase.Text

            ' save the selected value as the row "data"
            _owner.Rows(Me._row).UserData = MyBase.SelectedValue

            ' also, add a row to simplify data entry
            If Me._row = _owner.Rows.Count - 1 Then
                _owner.AddItem("")
                _owner.Row = _owner.Rows.Count - 1
            End If
            _owner.Select()
        End If

        ' hide the control
        MyBase.Visible = False
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Escape
                ' Escape sets the cancel flag, Enter clears it; moving focus to the grid then
                ' raises OnLeave, which commits only when the flag is clear.
                _cancel = e.KeyCode = Keys.Escape
                _owner.Select()
                e.Handled = True
            Case Else
                MyBase.OnKeyDown(e)
        End Select
    End Sub


    ' this prevents the combobox from beeping
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        Select Case e.KeyChar
            Case Chr(27), ControlChars.Cr, ControlChars.Tab
                e.Handled = True
                Exit Sub
        End Select
        MyBase.OnKeyPress(e)
    End Sub

End Class
