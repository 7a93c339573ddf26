'!! 20090327 コンボボックスの幅をカラム何文字とかに設定
''' <summary>
''' Draws each bound row as aligned columns. The caller must attach DrawItem to the ComboBox
''' DrawItem event. colsize(i) is a character count for column i of the DataTable, and 0 hides that
''' column.
''' </summary>
Public Class ExtendComboBox

    ''' <summary>
    ''' Pixels added on each side of a visible column, so a column measured at W becomes W + 4 wide.
    ''' </summary>
    Const COLUMN_MARGIN As Integer = 2

    Private _itemCount As Integer
    ''' <summary>
    ''' Measured size per column; a Width of 0 marks a column that gets no margin and is skipped
    ''' when drawing.
    ''' </summary>
    Private _width() As SizeF
    Private _cmb As ComboBox

    Private _errmsg As String

    '設定 データソース、カラムサイズ（配列）、バリューメンバー
    Public Sub New(ByVal cbx As ComboBox, ByVal colsize() As Integer, ByVal valMember As String, ByVal dt As DataTable)
        'エラートラップ
        Try
            _cmb = cbx
            'クリア
            _cmb.DataSource = Nothing

            'すべてを指定
            _cmb.ValueMember = valMember
            '最低コレだけでも
            _cmb.DisplayMember = valMember

            ' OwnerDrawFixed makes the control raise DrawItem for each row instead of painting
            ' plain text.
            _cmb.DrawMode = DrawMode.OwnerDrawFixed
            _cmb.DropDownStyle = ComboBoxStyle.DropDown

            '文字数分の幅を設定
            _itemCount = colsize.Length
            ReDim _width(_itemCount - 1)
            For i As Integer = 0 To _itemCount - 1
                ' Measuring needs the parent's Graphics, so the ComboBox must already sit in a
                ' container; otherwise the exception goes to _errmsg and nothing after it is set
                ' up, including the data source.
                Using g As Graphics = _cmb.Parent.CreateGraphics
                    ' Each column is sized as colsize(i) '#' characters in the combo font, so
                    ' colsize 5 measures '#####'.
                    _width(i) = g.MeasureString(StrDup(colsize(i), "#"), _cmb.Font)
                End Using
                If _width(i).Width <> 0 Then
                    _width(i).Width += CSng(COLUMN_MARGIN * 2)
                End If
            Next

            ' The drop-down is as wide as all column widths together, margins included.
            _cmb.DropDownWidth = upGetHabaTotal()

            ' Binding comes last; the reset right after it clears the first row that binding
            ' selects.
            _cmb.DataSource = dt

            'サブアイテムなしは空白行なし
            _cmb.SelectedIndex = -1

        Catch ex As System.Exception
            _errmsg = ex.Message
        End Try

    End Sub

    Public Sub DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
        'エラートラップ
        Try
            ' itemx(i) is the right edge of column i as a running total; widths 40, 0 and 60 give
            ' 40, 40 and 100, so a hidden column adds no space.
            Dim itemx(_itemCount - 1) As Single
            Dim i As Integer
            For i = 0 To _itemCount - 1
                itemx(i) = If(i = 0, 0, itemx(i - 1))
                If _width(i).Width <> 0 Then
                    itemx(i) += _width(i).Width
                End If
            Next
            ' The background runs from the item's left edge across the summed column widths.
            Dim rect1 As New Rectangle(e.Bounds.X, e.Bounds.Y, upGetHabaTotal(), e.Bounds.Height)

            ' A disabled combo gets the control colour and no highlight.
            If _cmb.Enabled = True Then
                '選択されているか調べる
                If (e.State And DrawItemState.Selected) <> 0 Then
                    e.Graphics.FillRectangle( _
                        SystemBrushes.Highlight, rect1)
                Else
                    e.Graphics.FillRectangle( _
                        SystemBrushes.Window, rect1)
                End If
            Else '使用不可
                e.Graphics.FillRectangle( _
                       SystemBrushes.Control, rect1)
            End If

            ' Index -1 is the edit area with no row selected, which gets only the background.
            If e.Index > -1 Then
                ' With a DataTable as source each item is a DataRowView, so cbi(i) reads column i,
                ' and colsize must follow the table's column order.
                Dim cbi = sender.Items(e.Index)
                Dim srcx As Integer

                '項目表示
                For i = 0 To _itemCount - 1
                    If _width(i).Width <> 0 Then
                        ' Text starts 2 pixels right of the previous edge, giving 42 for the third
                        ' column in the example above.
                        If i = 0 Then
                            srcx = 2
                        Else
                            srcx = CInt(itemx(i - 1) + 2)
                        End If
                        Dim rect As Rectangle
                        rect = New Rectangle(srcx, e.Bounds.Y, CInt(_width(i).Width), e.Bounds.Height)
                        Dim strItem As String = cbi(i).ToString

                        If (e.State And DrawItemState.Selected) <> 0 Then
                            e.Graphics.DrawString(strItem, _
                                e.Font, _
                                SystemBrushes.HighlightText, rect.X, rect.Y)
                        Else
                            Using br As New SolidBrush(_cmb.ForeColor)
                                e.Graphics.DrawString(strItem, _
                                    e.Font, br, rect.X, rect.Y)
                            End Using
                        End If

                        'カラム区切り
                        e.Graphics.DrawLine(SystemPens.ControlDark, itemx(i), e.Bounds.Top, itemx(i), e.Bounds.Bottom)
                    End If

                Next
            Else
                e.Graphics.DrawString("", e.Font, _
                    SystemBrushes.ControlText, rect1.X, rect1.Y)
            End If
        Catch ex As System.Exception
            _errmsg = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Sums the column widths in whole pixels, rounding after each addition; both DropDownWidth and
    ''' the drawn background use it.
    ''' </summary>
    Private Function upGetHabaTotal() As Integer
        Dim haba As Integer = 0
        For i = 0 To _itemCount - 1
            haba = CInt(haba + _width(i).Width)
        Next
        Return haba
    End Function


End Class
