' Stand-in for ComponentFactory.Krypton.Toolkit, which no package registry serves: the controls and
' members this program uses, each doing its work on the Windows Forms control it builds on.
Imports System.ComponentModel

Namespace Global.ComponentFactory.Krypton.Toolkit

    Public Enum PaletteModeManager
        Office2007Blue
    End Enum

    Public Enum LabelStyle
        NormalControl
    End Enum

    Public Class KryptonManager
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' In this stub the mode is only stored and changes no control's look, unlike Krypton,
        ''' where setting GlobalPaletteMode restyles all Krypton controls.
        ''' </summary>
        Public Property GlobalPaletteMode As PaletteModeManager
    End Class

    ''' <summary>The Values.Text of a control: its Text.</summary>
    Public Class ControlValues
        Private ReadOnly owner As Control

        Public Sub New(ByVal owner As Control)
            Me.owner = owner
        End Sub

        Public Property Text As String
            Get
                Return owner.Text
            End Get
            Set(ByVal value As String)
                owner.Text = value
            End Set
        End Property
    End Class

    ''' <summary>A palette colour: the back colour or the text colour of a control.</summary>
    Public Class PaletteColor
        Private ReadOnly owner As Control
        Private ReadOnly isBack As Boolean

        Public Sub New(ByVal owner As Control, ByVal isBack As Boolean)
            Me.owner = owner
            Me.isBack = isBack
        End Sub

        Public Property Color1 As Color
            Get
                Return If(isBack, owner.BackColor, owner.ForeColor)
            End Get
            Set(ByVal value As Color)
                If isBack Then owner.BackColor = value Else owner.ForeColor = value
            End Set
        End Property
    End Class

    Public Class PaletteState
        Public ReadOnly Property Back As PaletteColor
        Public ReadOnly Property ShortText As PaletteColor

        Public Sub New(ByVal owner As Control)
            Back = New PaletteColor(owner, True)
            ShortText = New PaletteColor(owner, False)
        End Sub
    End Class

    Public Class KryptonButton
        Inherits Button

        Public ReadOnly Property Values As New ControlValues(Me)
    End Class

    Public Class KryptonCheckButton
        Inherits KryptonButton
    End Class

    Public Class KryptonCheckBox
        Inherits CheckBox

        Public ReadOnly Property Values As New ControlValues(Me)
        ''' <summary>
        ''' StateNormal and StateCommon both write to the control's own BackColor and ForeColor
        ''' here, so whichever is set last wins. In Krypton, StateNormal applies only in the normal
        ''' state, while StateCommon is the base for all states.
        ''' </summary>
        Public ReadOnly Property StateNormal As New PaletteState(Me)
        Public ReadOnly Property StateCommon As New PaletteState(Me)
        Public Property LabelStyle As LabelStyle
    End Class

    Public Class KryptonTextBox
        Inherits TextBox

        Public ReadOnly Property StateActive As New PaletteState(Me)
    End Class
End Namespace
