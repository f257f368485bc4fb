''' <summary>
''' The "Activation CODE" window (menu Info, and the splash when the licence has expired): the request
''' code to send for a new activation, and the place to enter the new activation code.
''' </summary>
Public Class BGA_ActivationCODE
    Inherits Inizializzazione

    Public Sub New()
        MyBase.New()
        Me.Text = "DalroZo - Activation CODE"
        Me.Label4.Visible = True
        Me.RequestCODE.Visible = True
    End Sub

End Class
