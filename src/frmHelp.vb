' Shows a help image from the application folder inside picBase and lets the user pan it with two
' scroll bars, by dragging with the mouse, or through the two wheel methods. All of these share
' one rule: a scroll value v in twips places picSample at offset -v. Load must run first, because
' it sizes the scroll ranges and creates the cursors that the mouse handlers swap. A drag moves
' the picture directly and writes the negated offset back into the scroll bars, while scroll bar
' changes move the picture through the two _Change methods.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmHelp
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Icon file, loaded from the application folder, used as the cursor over the picture when no
	''' drag is in progress.
	''' </summary>
	Private Const MC_HAND_P As String = "HAND_P.ICO"
	''' <summary>
	''' Icon file for the cursor shown while the picture is being dragged.
	''' </summary>
	Private Const MC_HAND_G As String = "HAND_G.ICO"
	''' <summary>
	''' Set from MouseDown until MouseUp; MouseMove pans only while it is True.
	''' </summary>
	Private mblnDrag As Boolean
	''' <summary>
	''' Grab point in twips, relative to picSample, recorded on MouseDown. The picture moves with
	''' the pointer, so each move's distance from this point is the drag delta.
	''' </summary>
	Private mlngStX As Integer
	Private mlngStY As Integer
	Private mcurHandP As System.Windows.Forms.Cursor
	Private mcurHandG As System.Windows.Forms.Cursor
	
	
	
    ''' <summary>
    ''' Scrolls one SmallChange toward the bottom of the image, clamped at the highest reachable
    ''' value, Maximum - LargeChange + 1. VScroll1_Change is called directly because assigning Value
    ''' does not raise the Scroll event.
    ''' </summary>
    Sub mWheelMinus()
        Dim newScrollValue As Integer

        newScrollValue = VScroll1.Value + VScroll1.SmallChange

        If newScrollValue > VScroll1.Maximum - VScroll1.LargeChange + 1 Then
            VScroll1.Value = VScroll1.Maximum - VScroll1.LargeChange + 1
        Else
            VScroll1.Value = newScrollValue
        End If
        VScroll1_Change(VScroll1.Value)
    End Sub


    ''' <summary>
    ''' Scrolls one SmallChange toward the top, stopping at 0, then moves the picture the same way
    ''' as mWheelMinus.
    ''' </summary>
    Sub mWheelPlus()
        Dim newScrollValue As Integer

        newScrollValue = VScroll1.Value - VScroll1.SmallChange

        If newScrollValue < 0 Then
            VScroll1.Value = 0
        Else
            VScroll1.Value = VScroll1.Value - VScroll1.SmallChange
        End If
        VScroll1_Change(VScroll1.Value)
    End Sub
	
	
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	Private Sub frmHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim lngBack As Integer


        picSample.Image = Nothing

        ' Image.FromFile keeps the file open until the image is disposed, which FormClosed does.
        picSample.Image = System.Drawing.Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, gstrHelpFName))

        picSample.Top = 0
        picSample.Left = 0
        ' Scrolling is possible only when the picture is taller than the viewport. Maximum is
        ' first set so the reachable value equals the overflow. LargeChange is then replaced by
        ' half the overflow, and Maximum is adjusted so the reachable value stays the same.
        ' Example: with an overflow of 3000 and LargeChange 100, Maximum becomes 3099, SmallChange
        ' 300 and lngBack 1500, then Maximum becomes 4499, and 4499 - 1500 + 1 = 3000.
        If VB6.PixelsToTwipsY((picSample.Height)) - VB6.PixelsToTwipsY((picBase.ClientRectangle.Height)) > 0 Then
            VScroll1.Maximum = VB6.PixelsToTwipsY((picSample.Height)) - VB6.PixelsToTwipsY((picBase.ClientRectangle.Height)) + VScroll1.LargeChange - 1
            VScroll1.SmallChange = (VScroll1.Maximum - VScroll1.LargeChange + 1) / 10
            lngBack = (VScroll1.Maximum - VScroll1.LargeChange + 1) / 2
            VScroll1.Maximum = VScroll1.Maximum + lngBack - VScroll1.LargeChange
            VScroll1.LargeChange = lngBack
        Else
            ' This makes the reachable maximum 0, so the bar cannot move the picture.
            VScroll1.Maximum = 0 + VScroll1.LargeChange - 1
        End If
        ' Uses the same scheme horizontally, but SmallChange is half the overflow and LargeChange
        ' is the whole overflow, so one page click jumps to an edge.
        If VB6.PixelsToTwipsX((picSample.Width)) - VB6.PixelsToTwipsX((picBase.ClientRectangle.Width)) > 0 Then
            HScroll1.Maximum = VB6.PixelsToTwipsX((picSample.Width)) - VB6.PixelsToTwipsX((picBase.ClientRectangle.Width)) + HScroll1.LargeChange - 1
            HScroll1.SmallChange = (HScroll1.Maximum - HScroll1.LargeChange + 1) / 2
            lngBack = (HScroll1.Maximum - HScroll1.LargeChange + 1) / 1
            HScroll1.Maximum = HScroll1.Maximum + lngBack - HScroll1.LargeChange
            HScroll1.LargeChange = lngBack
        Else
            HScroll1.Maximum = 0 + HScroll1.LargeChange - 1
        End If
        mcurHandP = New System.Windows.Forms.Cursor(My.Application.Info.DirectoryPath & "\" & MC_HAND_P)
        mcurHandG = New System.Windows.Forms.Cursor(My.Application.Info.DirectoryPath & "\" & MC_HAND_G)
        picSample.Cursor = mcurHandP
    End Sub
	
	''' <summary>
	''' Detaches the image and cursor from picSample before disposing them, so the control never
	''' holds a disposed object; this also releases the image file.
	''' </summary>
	Private Sub frmHelp_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim imgOld As System.Drawing.Image = picSample.Image
        picSample.Image = Nothing
        If imgOld IsNot Nothing Then imgOld.Dispose()
        picSample.Cursor = System.Windows.Forms.Cursors.Default
        If mcurHandP IsNot Nothing Then mcurHandP.Dispose()
        If mcurHandG IsNot Nothing Then mcurHandG.Dispose()
        mcurHandP = Nothing
        mcurHandG = Nothing
	End Sub
	
	''' <summary>
	''' A scroll value v in twips puts the picture's left edge at -v, converted to pixels.
	''' </summary>
	Private Sub HScroll1_Change(ByVal newScrollValue As Integer)
        Me.picSample.Left = VB6.TwipsToPixelsX((-newScrollValue))
	End Sub


    ''' <summary>
    ''' Starts a drag by recording the grab point in twips and showing the dragging cursor.
    ''' </summary>
    Private Sub picSample_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSample.MouseDown
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        mblnDrag = True
        mlngStX = X
        mlngStY = Y
        picSample.Cursor = mcurHandG
    End Sub


    Private Sub picSample_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSample.MouseMove
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim lngSetX As Integer
        Dim lngSetY As Integer
        If mblnDrag Then
            ' The new left edge is the current one plus the pointer's movement since the grab. It
            ' is clamped so the right edge never comes inside the viewport and the left edge never
            ' passes 0. Example: a 6000-twip viewport and a 9000-twip picture allow offsets from
            ' -3000 to 0. A picture no wider than the viewport stays at 0.
            If VB6.PixelsToTwipsX((picSample.Width)) - VB6.PixelsToTwipsX((picBase.ClientRectangle.Width)) > 0 Then
                lngSetX = VB6.PixelsToTwipsX((picSample.Left)) + X - mlngStX
                If VB6.PixelsToTwipsX((picSample.Width)) + lngSetX < VB6.PixelsToTwipsX((picBase.ClientRectangle.Width)) Then
                    lngSetX = VB6.PixelsToTwipsX((picBase.ClientRectangle.Width)) - VB6.PixelsToTwipsX((picSample.Width))
                ElseIf lngSetX > 0 Then
                    lngSetX = 0
                End If
            Else
                lngSetX = 0
            End If
            ' The vertical offset is clamped the same way, between viewport height minus picture
            ' height and 0.
            If VB6.PixelsToTwipsY((picSample.Height)) - VB6.PixelsToTwipsY((picBase.ClientRectangle.Height)) > 0 Then
                lngSetY = VB6.PixelsToTwipsY((picSample.Top)) + Y - mlngStY
                If VB6.PixelsToTwipsY((picSample.Height)) + lngSetY < VB6.PixelsToTwipsY((picBase.ClientRectangle.Height)) Then
                    lngSetY = VB6.PixelsToTwipsY((picBase.ClientRectangle.Height)) - VB6.PixelsToTwipsY((picSample.Height))
                ElseIf lngSetY > 0 Then
                    lngSetY = 0
                End If
            Else
                lngSetY = 0
            End If
            ' Only X and Y are applied, so the picture keeps its size.
            picSample.SetBounds(VB6.TwipsToPixelsX(lngSetX), VB6.TwipsToPixelsY(lngSetY), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
            ' The scroll bars take the negated offset so they stay in step with the picture.
            ' Assigning Value does not raise Scroll, so the picture is not moved a second time.
            VScroll1.Value = 0 - lngSetY
            HScroll1.Value = 0 - lngSetX
        End If
    End Sub


    ''' <summary>
    ''' Ends the drag and restores the idle cursor.
    ''' </summary>
    Private Sub picSample_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picSample.MouseUp
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        mblnDrag = False
        picSample.Cursor = mcurHandP
    End Sub

    Private Sub VScroll1_Change(ByVal newScrollValue As Integer)
        Me.picSample.Top = VB6.TwipsToPixelsY((-newScrollValue))
    End Sub

    ''' <summary>
    ''' Moves the picture only on EndScroll, so dragging the thumb does not pan the picture while
    ''' the thumb is moving.
    ''' </summary>
    Private Sub HScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll1.Scroll
        Dim eventType As System.Windows.Forms.ScrollEventType = eventArgs.Type
        If eventType = System.Windows.Forms.ScrollEventType.EndScroll Then
            HScroll1_Change(eventArgs.NewValue)
        End If
    End Sub

    ''' <summary>
    ''' Applies the final vertical value only on EndScroll, as the horizontal handler does.
    ''' </summary>
    Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
        Dim eventType As System.Windows.Forms.ScrollEventType = eventArgs.Type
        If eventType = System.Windows.Forms.ScrollEventType.EndScroll Then
            VScroll1_Change(eventArgs.NewValue)
        End If
    End Sub
End Class
