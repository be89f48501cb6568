' Stand-in for the Krypton Toolkit (ComponentFactory.Krypton.Toolkit), which no package registry
' serves. It holds only what WebPrint's forms call, each control built on the matching Windows
' Forms control, which does the real work; the palette values are kept but draw nothing.

<Flags()> _
Public Enum PaletteDrawBorders
    Top = 1
    Bottom = 2
    Left = 4
    Right = 8
End Enum

''' <summary>The Values of a Krypton control: its Text is the control's own Text.</summary>
Public Class ControlValues
    Private myOwner As Control

    Public Sub New(ByVal Owner As Control)
        myOwner = Owner
    End Sub

    Public Property Text() As String
        Get
            Return myOwner.Text
        End Get
        Set(ByVal value As String)
            myOwner.Text = value
        End Set
    End Property
End Class

Public Class PaletteBorder
    Public Property DrawBorders As PaletteDrawBorders
    Public Property Rounding As Integer
    Public Property Width As Integer
End Class

Public Class PaletteComboBox
    Public ReadOnly Property Border As New PaletteBorder
End Class

Public Class PaletteComboBoxState
    Public ReadOnly Property ComboBox As New PaletteComboBox
End Class

''' <summary>The ShortText of a Krypton control: its Font is the control's own Font.</summary>
Public Class PaletteShortText
    Private myOwner As Control

    Public Sub New(ByVal Owner As Control)
        myOwner = Owner
    End Sub

    Public Property Font() As System.Drawing.Font
        Get
            Return myOwner.Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            myOwner.Font = value
        End Set
    End Property
End Class

Public Class PaletteTextState
    Public ReadOnly Property ShortText As PaletteShortText

    Public Sub New(ByVal Owner As Control)
        ShortText = New PaletteShortText(Owner)
    End Sub
End Class

Public Class KryptonButton
    Inherits Button

    Public ReadOnly Property Values As New ControlValues(Me)
End Class

Public Class KryptonComboBox
    Inherits ComboBox
    Implements System.ComponentModel.ISupportInitialize

    Public ReadOnly Property StateCommon As New PaletteComboBoxState

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub
End Class

Public Class KryptonLabel
    Inherits Label

    Public ReadOnly Property Values As New ControlValues(Me)

    ''' <summary>The control that the label's mnemonic focuses.</summary>
    Public Property Target As Control

    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        If Target IsNot Nothing AndAlso Target.CanSelect AndAlso IsMnemonic(charCode, Text) Then
            Target.Select()
            Return True
        End If
        Return MyBase.ProcessMnemonic(charCode)
    End Function
End Class

Public Class KryptonLinkLabel
    Inherits LinkLabel

    Public ReadOnly Property Values As New ControlValues(Me)
    Public ReadOnly Property StateCommon As New PaletteTextState(Me)
End Class

''' <summary>Sets the look of the Krypton controls; this stand-in keeps the Windows Forms look.</summary>
Public Class KryptonManager
    Inherits System.ComponentModel.Component

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Container.Add(Me)
    End Sub
End Class
