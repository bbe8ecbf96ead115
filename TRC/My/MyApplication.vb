Option Explicit On



Imports TRC.frmMain

Namespace My

Partial Friend Class MyApplication

#Region " Events "

    ''' <summary>Handler when Start-up event is occuring</summary><remarks>IF THE CODE EVER RUNS SLOW WHEN STARTING UP THEN INVESTIGATE THE SPLASH SCREEN WHICH WAS MADE THE MAIN IN .NETFW 2.0</remarks>
    Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        Exit Sub

    End Sub

    ''' <summary>Handler when a new instance of the application is called so we can esteablish and handle the commands passed by command line</summary>
    ''' <remarks>See code at “Startup_NextInstanceEventArgs” in Chapter 1 of the book “Programming Visual Basic 2005 <c./>the Base Class Libraries”</remarks>
    Sub Me_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

        ' A missing command reaches frmMain as an empty string, while missing arguments become
        ' "0".
        Dim strCmdCalled As String = ""
        Dim strArg0 As String = ""
        Dim strArg1 As String = ""
        'Added two more because I'm using 2 columnes of subcammand
        Dim strArg2 As String = ""
        Dim strArg3 As String = ""

        ' With no arguments at all, frmMain is never called.
        If e.CommandLine.Count > 0 Then

            'Loop through the command-line arguments
            For i As Integer = 0 To e.CommandLine.Count - 1
                ' Item 0 is skipped. Item 1 is the command and items 2 to 5 are the four
                ' arguments. Anything past item 5 is dropped.
                Select Case i
                    Case 0
                    Case 1
                        ' The command is uppercased before it reaches frmMain, so "open" and
                        ' "OPEN" arrive the same.
                        strCmdCalled = e.CommandLine.Item(i)
                        'Make sure strCmdCalled is UPPERCASE
                        strCmdCalled = strCmdCalled.ToUpper
                    Case 2
                        strArg0 = e.CommandLine.Item(i)
                    Case 3
                        strArg1 = e.CommandLine.Item(i)
                        'Added two more because I'm using 2 columnes of subcammand
                    Case 4
                        strArg2 = e.CommandLine.Item(i)
                    Case 5
                        strArg3 = e.CommandLine.Item(i)
                End Select
            Next

            'security check
            If strArg0 = "" Or strArg0 Is Nothing Then
                ' Assigning 0 stores the string "0", so frmMain never gets an empty value for any
                ' of the four arguments.
                strArg0 = 0
            End If
            If strArg1 = "" Or strArg1 Is Nothing Then
                strArg1 = 0
            End If
            'Added two more because I'm using 2 columnes of subcammand
            If strArg2 = "" Or strArg2 Is Nothing Then : strArg2 = 0 : End If
            If strArg3 = "" Or strArg3 Is Nothing Then : strArg3 = 0 : End If

            'process the arguments.... be sure to process the CMD called before any parameters being passed with it
            My.Forms.frmMain.ProcessCommandLineArguments_AlreadyRunning(strCmdCalled, strArg0, strArg1, strArg2, strArg3)

        End If

    End Sub

#End Region

#Region " Member Variables "

#End Region

End Class
End Namespace
