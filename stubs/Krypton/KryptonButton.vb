' Stand-in for ComponentFactory.Krypton.Toolkit.KryptonButton, which no registry serves: a plain
' Windows Forms Button with the one member the program uses beyond Button's own, Values.Text.
Imports System.Drawing
Imports System.Windows.Forms

Namespace ComponentFactory.Krypton.Toolkit

    Public Class KryptonButton
        Inherits Button

        Public ReadOnly Property Values As ButtonValues

        Public Sub New()
            Values = New ButtonValues(Me)
            ' A Krypton button paints from its own palette, so its caption keeps the control-text
            ' colour whatever ForeColor its parent has.
            ForeColor = SystemColors.ControlText
        End Sub

        Public Class ButtonValues
            Private ReadOnly Owner As KryptonButton

            Friend Sub New(owner As KryptonButton)
                Me.Owner = owner
            End Sub

            ' The caption: setting it sets the button's text.
            Public Property Text As String
                Get
                    Return Owner.Text
                End Get
                Set(value As String)
                    Owner.Text = value
                End Set
            End Property
        End Class

    End Class

End Namespace
