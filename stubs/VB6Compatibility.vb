' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library), which is not
' on this machine: the control arrays the designers use, VB6.Format and the twips conversions.
' Only the members the program calls are here.
Imports System.ComponentModel

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Members of a VB6 control array, keyed by their index; hooks each member's events.</summary>
    Public MustInherit Class BaseControlArray
        Inherits Component
        Implements ISupportInitialize

        Protected ReadOnly mItems As New SortedDictionary(Of Short, Control)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal ctl As Control, ByVal index As Short)
            mItems(index) = ctl
            HookEvents(ctl)
        End Sub

        Public Function GetIndex(ByVal ctl As Object) As Short
            For Each pair As KeyValuePair(Of Short, Control) In mItems
                If pair.Value Is ctl Then Return pair.Key
            Next
            Return -1
        End Function

        Public Function UBound() As Short
            Dim last As Short = -1
            For Each key As Short In mItems.Keys
                last = key
            Next
            Return last
        End Function

        Public Function LBound() As Short
            For Each key As Short In mItems.Keys
                Return key
            Next
            Return 0
        End Function

        Public ReadOnly Property Count() As Short
            Get
                Return CShort(mItems.Count)
            End Get
        End Property

        Protected MustOverride Sub HookEvents(ByVal ctl As Control)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray
        Public Event Click As EventHandler

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Short) As Button
            Get
                Return CType(mItems(index), Button)
            End Get
        End Property

        Protected Overrides Sub HookEvents(ByVal ctl As Control)
            AddHandler ctl.Click, Sub(s, e) RaiseEvent Click(s, e)
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Short) As Label
            Get
                Return CType(mItems(index), Label)
            End Get
        End Property

        Protected Overrides Sub HookEvents(ByVal ctl As Control)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits BaseControlArray

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Short) As GroupBox
            Get
                Return CType(mItems(index), GroupBox)
            End Get
        End Property

        Protected Overrides Sub HookEvents(ByVal ctl As Control)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray
        Public Event KeyPress As KeyPressEventHandler
        Public Event Leave As EventHandler

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Short) As TextBox
            Get
                Return CType(mItems(index), TextBox)
            End Get
        End Property

        Protected Overrides Sub HookEvents(ByVal ctl As Control)
            AddHandler ctl.KeyPress, Sub(s, e) RaiseEvent KeyPress(s, e)
            AddHandler ctl.Leave, Sub(s, e) RaiseEvent Leave(s, e)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits BaseControlArray
        Public Event SelectedIndexChanged As EventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event Leave As EventHandler
        Public Event DrawItem As DrawItemEventHandler

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Short) As ComboBox
            Get
                Return CType(mItems(index), ComboBox)
            End Get
        End Property

        Protected Overrides Sub HookEvents(ByVal ctl As Control)
            Dim cbo As ComboBox = CType(ctl, ComboBox)
            AddHandler cbo.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(s, e)
            AddHandler cbo.KeyPress, Sub(s, e) RaiseEvent KeyPress(s, e)
            AddHandler cbo.KeyDown, Sub(s, e) RaiseEvent KeyDown(s, e)
            AddHandler cbo.Leave, Sub(s, e) RaiseEvent Leave(s, e)
            AddHandler cbo.DrawItem, Sub(s, e) RaiseEvent DrawItem(s, e)
        End Sub
    End Class

    ''' <summary>VB6.Format and the twips conversions (a twip is 1/1440 inch).</summary>
    <HideModuleName()>
    Public Module Support

        ''' <summary>VB6's Format: dates take VB6's tokens (mm month, nn minute), numbers and numeric text .NET's.</summary>
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            If TypeOf expression Is Date OrElse (TypeOf expression Is String AndAlso Not IsNumeric(expression) AndAlso IsDate(expression)) Then
                Dim pattern As String = style.Replace("hh", "HH").Replace("mm", "MM").Replace("nn", "mm")
                Return CDate(expression).ToString(pattern)
            End If
            If TypeOf expression Is String AndAlso IsNumeric(expression) Then expression = CDec(expression)
            Return Strings.Format(expression, style)
        End Function

        Public ReadOnly Property TwipsPerPixelX() As Single
            Get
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
