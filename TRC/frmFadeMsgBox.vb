''' <summary>
''' Shows a message on a transparent label that fades out and closes itself. Each tick of a 30 ms
''' timer, started on Load, lowers Opacity by a step that depends on the current band. It drops
''' slowly above 0.75 (0.003) and faster below (0.05, 0.02, 0.01), about 127 ticks or 3.8 seconds in
''' all. Clicking the label stops the timer and closes it at once.
''' </summary>
Public Class frmFadeMsgBox

    Public Sub New(ByVal strMessage As String)

        InitializeComponent()
        Me.Label1.BackColor = Drawing.Color.FromArgb(0, 0, 0, 0)
        Me.Label1.Text = strMessage
        Me.Opacity = 1
        Me.Timer1.Interval = 30
    End Sub

    Private Sub frmFadeMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Timer1.Start()
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If Me.Opacity <= 0.0 Then
            Me.Timer1.Stop()
            Me.Close()
        ElseIf Me.Opacity > 0.75 AndAlso Me.Opacity <= 1.0 Then
            Me.Opacity = Me.Opacity - 0.003
        ElseIf Me.Opacity > 0.5 AndAlso Me.Opacity <= 0.75 Then
            Me.Opacity = Me.Opacity - 0.05
        ElseIf Me.Opacity > 0.25 AndAlso Me.Opacity <= 0.5 Then
            Me.Opacity = Me.Opacity - 0.02
        ElseIf Me.Opacity > 0.0 AndAlso Me.Opacity <= 0.25 Then
            Me.Opacity = Me.Opacity - 0.01
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.Timer1.Stop()
        Me.Close()
    End Sub
End Class
