''' <summary>
''' Shows the product name from the assembly info, starts a two-second timer once the form loads,
''' and on the timer's first tick stops it and closes the form.
''' </summary>
Public Class frmSplashScreen

    Public Sub New()

        InitializeComponent()
        Me.Label1.Text = My.Application.Info.ProductName
        Me.Timer1.Interval = 2000
    End Sub

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Timer1.Start()
    End Sub

    ''' <summary>
    ''' The splash closes by itself after two seconds.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Stop()
        Me.Close()
    End Sub
End Class
