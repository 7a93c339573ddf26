' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library), which is not
' on this machine: the control arrays the designers use, VB6.Format and the twips conversions.
' Only the members the program calls are here.
Imports System.ComponentModel
Imports System.Linq

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Members of a VB6 control array, keyed by their index; hooks each member's events.</summary>
    Public MustInherit Class BaseControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mItems As New SortedDictionary(Of Short, T)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal ctl As T, ByVal index As Short)
            mItems(index) = ctl
            HookEvents(ctl)
        End Sub

        Public Function GetIndex(ByVal ctl As Object) As Short
            For Each pair As KeyValuePair(Of Short, T) In mItems
                If pair.Value Is ctl Then Return pair.Key
            Next
            Return -1
        End Function

        Public Function UBound() As Short
            Return mItems.Keys.Last()
        End Function

        Default Public ReadOnly Property Item(ByVal index As Short) As T
            Get
                Return mItems(index)
            End Get
        End Property

        Protected Overridable Sub HookEvents(ByVal ctl As T)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits BaseControlArray(Of GroupBox)
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray(Of Button)
        Public Event Click As EventHandler

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(ByVal ctl As Button)
            AddHandler ctl.Click, Sub(s, e) RaiseEvent Click(s, e)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)
        Public Event KeyPress As KeyPressEventHandler
        Public Event Leave As EventHandler

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(ByVal ctl As TextBox)
            AddHandler ctl.KeyPress, Sub(s, e) RaiseEvent KeyPress(s, e)
            AddHandler ctl.Leave, Sub(s, e) RaiseEvent Leave(s, e)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits BaseControlArray(Of ComboBox)
        Public Event SelectedIndexChanged As EventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event Leave As EventHandler
        Public Event DrawItem As DrawItemEventHandler

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(ByVal ctl As ComboBox)
            AddHandler ctl.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(s, e)
            AddHandler ctl.KeyPress, Sub(s, e) RaiseEvent KeyPress(s, e)
            AddHandler ctl.KeyDown, Sub(s, e) RaiseEvent KeyDown(s, e)
            AddHandler ctl.Leave, Sub(s, e) RaiseEvent Leave(s, e)
            AddHandler ctl.DrawItem, Sub(s, e) RaiseEvent DrawItem(s, e)
        End Sub
    End Class

    ''' <summary>VB6.Format and the twips conversions (a twip is 1/1440 inch).</summary>
    <HideModuleName()>
    Public Module Support

        ''' <summary>VB6's Format: dates take VB6's tokens (mm month, nn minute), numbers and numeric text .NET's.</summary>
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            If TypeOf expression Is Date OrElse (TypeOf expression Is String AndAlso Not IsNumeric(expression) AndAlso IsDate(expression)) Then
                ' Only hh, mm and nn are translated, and mm always becomes the month. VB6's Format
                ' reads m or mm right after h or hh as minutes, so "hh:mm" gives hour and month
                ' here instead.
                Dim pattern As String = style.Replace("hh", "HH").Replace("mm", "MM").Replace("nn", "mm")
                Return CDate(expression).ToString(pattern)
            End If
            If TypeOf expression Is String AndAlso IsNumeric(expression) Then expression = CDec(expression)
            Return Strings.Format(expression, style)
        End Function

        Public ReadOnly Property TwipsPerPixelX() As Single
            Get
                ' Both axes are fixed at 15 twips per pixel, as for a 96-dpi screen; the library
                ' takes the value from the screen's actual resolution.
                Return 1440.0F / 96.0F
            End Get
        End Property

        Public ReadOnly Property TwipsPerPixelY() As Single
            Get
                Return 1440.0F / 96.0F
            End Get
        End Property

        Public Function PixelsToTwipsX(ByVal x As Double) As Double
            Return x * TwipsPerPixelX
        End Function

        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            Return y * TwipsPerPixelY
        End Function

        Public Function TwipsToPixelsX(ByVal x As Double) As Double
            Return x / TwipsPerPixelX
        End Function

        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            Return y / TwipsPerPixelY
        End Function
    End Module

End Namespace
