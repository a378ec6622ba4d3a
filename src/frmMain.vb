''' <summary>
''' Main form of the stopwatch. It keeps a running total and a lap count in whole seconds, and both
''' advance only while the timer is ticking.
''' </summary>
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Only compared for equality, so any two distinct values work here.
    ''' </summary>
    Private Const mintSTOPPED As Integer = 37
    Private Const mintRUNNING As Integer = 38
    Private mintTimerMode As Integer = mintSTOPPED
    Private mintTimeSoFar As Integer = 0
    Private mintLapTime As Integer = 0

    <STAThread()> Public Shared Sub Main()
        'Start the application by displaying the main form (frmMain)
        Application.Run(New frmMain())
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'This will close the timer and exit the program
        tmrCountUpTimer.Stop()
        ' Stops the ticks before the form closes.
        Me.Close()
    End Sub

    Private Sub btnStartTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartTimer.Click
        'This starts the timer
        If mintTimerMode = mintSTOPPED Then
            'The timer is set to start from zero
            mintTimeSoFar = 0
            mintLapTime = 0
            'The timer ticks every one second
            tmrCountUpTimer.Interval = 1000
            ' The total is a count of ticks, not a reading of the clock. A late or delayed tick
            ' makes the display fall behind real time.
            tmrCountUpTimer.Start()
            'This changes the text for the Timer and Lap buttons, and enables the Lap Time button to be seen when activated
            btnStartTimer.Text = "&Stop Timer"
            btnLapTimer.Text = "&Lap Timer"
            ' Lap is hidden until the first start, so it cannot be pressed before any time is
            ' counted.
            btnLapTimer.Visible = True
            ' Hides the lap from the previous run. It shows again only after the next lap press.
            lblLapTime.Visible = False
            'Changes the status of mintTimerMode from mintSTOPPED to mintRUNNING
            mintTimerMode = mintRUNNING
        Else
            'This stops the timer and changes the button text to say reset and start which allows you to reset and start the timer
            tmrCountUpTimer.Stop()
            ' "&&" shows a literal ampersand in the caption, and "&S" keeps Alt+S as the shortcut.
            btnStartTimer.Text = "Reset && &Start"
            'Changes the button text from Lap timer to Continue
            btnLapTimer.Text = "&Continue"
            'Changes the status of mintTimerMode from mintRUNNING to mintSTOPPED
            mintTimerMode = mintSTOPPED
        End If

    End Sub

    ''' <summary>
    ''' Turns a count of seconds into text in one of three forms. For example, 3725 becomes
    ''' "1:02:05", 125 becomes "2 : 05" and 45 becomes "45". Zero shows as "0".
    ''' </summary>
    Private Sub CalculateTime(ByVal Sender As Object, ByVal e As System.EventArgs, ByVal mintTime As Integer)
        'This sub will calculate the hours, minutes and seconds and display them on the main form.
        Dim mintHours As Integer = 0
        Dim mintMinutes As Integer = 0
        Dim mintSeconds As Integer = 0
        Dim mintTimeOverHours As Integer
        Dim strDisplayTime As String = ""

        'Does the calculation to find out how many hours and converts to an integer
        mintHours = mintTime \ 3600
        'Does the calculation to find out how much time is left over after we remove the number of hours in the number of seconds
        mintTimeOverHours = mintTime Mod 3600
        'Does the calculation to find out how many minutes and converts to an integer
        mintMinutes = mintTimeOverHours \ 60
        'Does the calculation to find out how many seconds left after we remove the minutes
        mintSeconds = mintTimeOverHours Mod 60
        'Makes sure that the string (strDisplayTime) is empty before we start.
        strDisplayTime = ""
        'If the number of hours is greater than zero then concatenate the string (strDisplayTime) to contain hours:minutes:seconds
        If mintHours > 0 Then
            strDisplayTime = strDisplayTime & mintHours.ToString
            strDisplayTime = strDisplayTime & ":"
            ' Minutes and seconds are padded to two digits only when a larger unit comes before
            ' them.
            strDisplayTime = strDisplayTime & mintMinutes.ToString("D2")
            strDisplayTime = strDisplayTime & ":"
            strDisplayTime = strDisplayTime & mintSeconds.ToString("D2")
            'If the number of minutes is greater than zero but less than one hour then concatenate the string (strDisplayTime) to contain minutes:seconds
        ElseIf mintMinutes > 0 Then
            strDisplayTime = strDisplayTime & mintMinutes.ToString
            strDisplayTime = strDisplayTime & " : "
            strDisplayTime = strDisplayTime & mintSeconds.ToString("D2")
            'If it is both less than a hour and less than a minute, then concatenate the string (strDisplayTime) to contain seconds
        Else
            strDisplayTime = strDisplayTime & mintSeconds.ToString
        End If
        'Assign the time in the format of (hours:minutes:seconds or minutes:seconds or just seconds ) to lblTimeSoFar.text
        lblTimeSoFar.Text = strDisplayTime

    End Sub

    ''' <summary>
    ''' Same formatting as CalculateTime, but it writes to lblLapTime, so any format change must be
    ''' made in both places.
    ''' </summary>
    Private Sub CalculateLapTime(ByVal Sender As Object, ByVal e As System.EventArgs, ByVal mintTime As Integer)
        Dim mintHours As Integer = 0
        Dim mintMinutes As Integer = 0
        Dim mintSeconds As Integer = 0
        Dim mintTimeOverHours As Integer
        Dim strDisplayTime As String = ""

        'Does the calculation to find out how many hours and converts to an integer
        mintHours = mintTime \ 3600
        'Does the calculation to find out how much time is left over after we remove the number of hours in the number of seconds
        mintTimeOverHours = mintTime Mod 3600
        'Does the calculation to find out how many minutes and converts to an integer
        mintMinutes = mintTimeOverHours \ 60
        'Does the calculation to find out how many seconds left after we remove the minutes
        mintSeconds = mintTimeOverHours Mod 60
        'Makes sure that the string (strDisplayTime) is empty before we start.
        strDisplayTime = ""
        'If the number of hours is greater than zero then concatenate the string (strDisplayTime) to contain hours:minutes:seconds
        If mintHours > 0 Then
            strDisplayTime = strDisplayTime & mintHours.ToString
            strDisplayTime = strDisplayTime & ":"
            strDisplayTime = strDisplayTime & mintMinutes.ToString("D2")
            strDisplayTime = strDisplayTime & ":"
            strDisplayTime = strDisplayTime & mintSeconds.ToString("D2")
            'If the number of minutes is greater than zero but less than one hour then concatenate the string (strDisplayTime) to contain minutes:seconds
        ElseIf mintMinutes > 0 Then
            strDisplayTime = strDisplayTime & mintMinutes.ToString
            strDisplayTime = strDisplayTime & " : "
            strDisplayTime = strDisplayTime & mintSeconds.ToString("D2")
            'If it is both less than a hour and less than a minute, then concatenate the string (strDisplayTime) to contain seconds
        Else
            strDisplayTime = strDisplayTime & mintSeconds.ToString
        End If
        'Assign the time in the format of (hours:minutes:seconds or minutes:seconds or just seconds ) to lblLapTime.Text
        lblLapTime.Text = strDisplayTime

    End Sub

    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so this never runs at the same time as
    ''' the button handlers.
    ''' </summary>
    Private Sub tmrCountUpTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCountUpTimer.Tick
        'Increment mintTimeSoFar and mintLapTime
        mintTimeSoFar += 1
        ' The lap count keeps rising between presses and is cleared only by Lap or by a fresh
        ' start.
        mintLapTime += 1
        'Update lblTimeSoFar with new time (Hours:Minutes:Seconds)
        Call CalculateTime(sender, e, mintTimeSoFar)
    End Sub

    ''' <summary>
    ''' This button is also the form's CancelButton, so Escape does the same thing as a click.
    ''' </summary>
    Private Sub btnLapTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLapTimer.Click
        'Has the timer been started and is the Lap Timer being requested?
        If mintTimerMode = mintSTOPPED Then
            'If the timer is stopped and the Lap Timer has been asked for then start the timer ticking again.
            tmrCountUpTimer.Start()
            btnStartTimer.Text = "&Stop Timer"
            btnLapTimer.Text = "&Lap Timer"
            ' Resumes without clearing either count, so the time paused while stopped is left out
            ' of both.
            mintTimerMode = mintRUNNING
        Else
            'Call the calculate lap time code and set the lap back to zero and show to lblLapTime.Visible=True
            Call CalculateLapTime(sender, e, mintLapTime)
            'This will allow you to see the lap timer feature
            lblLapTime.Visible = True
            'Sets mintLapTime to back to zero so the lap timer restarts
            mintLapTime = 0

        End If
    End Sub

End Class
