''' <summary>
''' One test a job of the stopwatch (J1 to J7), each driving the real window: buttons are clicked with
''' PerformClick, and a second passes by calling the form's own Tick handler.
''' </summary>
Public Class FrmMainTests

    ''' <summary>
    ''' Show is needed because WinForms reports Visible as False for any control whose form is not
    ''' shown, so the visibility checks in J1 and J2 depend on it.
    ''' </summary>
    Private Shared Function Open() As frmMain
        Dim form As New frmMain()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Only the form's direct children are searched, so a control moved into a panel or group box
    ''' would no longer be found by name.
    ''' </summary>
    Private Shared Function Find(ByVal form As frmMain, ByVal name As String) As Control
        Return form.Controls(name)
    End Function

    Private Shared Function Clock(ByVal form As frmMain) As Timer
        ' The timer is reached by reflection through a non-public instance property, so renaming
        ' tmrCountUpTimer on the form breaks every test that reads or ticks the clock.
        Return CType(GetType(frmMain).GetProperty("tmrCountUpTimer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Timer)
    End Function

    Private Shared Sub Tick(ByVal form As frmMain, ByVal seconds As Integer)
        ' Calling the Tick handler directly stands in for one elapsed second per call, so no test
        ' waits in real time; a count of zero makes no calls.
        Dim handler As MethodInfo = GetType(frmMain).GetMethod("tmrCountUpTimer_Tick", BindingFlags.NonPublic Or BindingFlags.Instance)
        For i As Integer = 1 To seconds
            ' The form's own timer is passed as sender, matching what a real tick would send.
            handler.Invoke(form, New Object() {Clock(form), EventArgs.Empty})
        Next
    End Sub

    Private Shared Sub Click(ByVal form As frmMain, ByVal name As String)
        CType(Find(form, name), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub J1_OpensWithStartAndExitAndLapHidden()
        ' New frmMain() reads its icon from frmMain.resources, and throws when that is missing.
        Using form As frmMain = Open()
            ' Trim lets the caption match even if the form's title carries padding.
            Assert.Equal("Count Up Timer", form.Text.Trim())
            Assert.Equal("", Find(form, "lblTimeSoFar").Text)
            Assert.Equal("&Start Timer", Find(form, "btnStartTimer").Text)
            Assert.True(Find(form, "btnExit").Visible)
            Assert.False(Find(form, "btnLapTimer").Visible)
            ' Lap (and Escape) does nothing before the first start.
            Click(form, "btnLapTimer")
            Assert.False(Clock(form).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub J2_StartCountsWholeSecondsInThreeForms()
        Using form As frmMain = Open()
            Click(form, "btnStartTimer")
            Assert.True(Clock(form).Enabled)
            ' With a 1000 ms interval, each simulated Tick equals one second of real running.
            Assert.Equal(1000, Clock(form).Interval)
            Assert.Equal("&Stop Timer", Find(form, "btnStartTimer").Text)
            Assert.Equal("&Lap Timer", Find(form, "btnLapTimer").Text)
            Assert.True(Find(form, "btnLapTimer").Visible)
            Assert.False(Find(form, "lblLapTime").Visible)
            Tick(form, 45)
            ' Under a minute the total is plain seconds: 45 ticks show "45".
            Assert.Equal("45", Find(form, "lblTimeSoFar").Text)
            Tick(form, 80)
            ' 45 + 80 = 125 seconds, which is 2 minutes 5 seconds, shown with a spaced colon as "2
            ' : 05".
            Assert.Equal("2 : 05", Find(form, "lblTimeSoFar").Text)
            Tick(form, 3600)
            ' 125 + 3600 = 3725 seconds, which is 1 hour 2 minutes 5 seconds, shown unspaced as
            ' "1:02:05".
            Assert.Equal("1:02:05", Find(form, "lblTimeSoFar").Text)
        End Using
    End Sub

    <Fact>
    Public Sub J3_LapShowsSecondsSinceLastLapInThreeForms()
        Using form As frmMain = Open()
            Click(form, "btnStartTimer")
            Tick(form, 45)
            Click(form, "btnLapTimer")
            Assert.Equal("45", Find(form, "lblLapTime").Text)
            Assert.True(Find(form, "lblLapTime").Visible)
            Tick(form, 125)
            Click(form, "btnLapTimer")
            ' The lap counts only seconds since the previous lap, 125 here, not the running total
            ' of 170.
            Assert.Equal("2 : 05", Find(form, "lblLapTime").Text)
            Tick(form, 3725)
            Click(form, "btnLapTimer")
            Assert.Equal("1:02:05", Find(form, "lblLapTime").Text)
            ' The total keeps running across laps: 45 + 125 + 3725 = 3895 seconds, which is
            ' 1:04:55.
            Assert.Equal("1:04:55", Find(form, "lblTimeSoFar").Text)
            ' Taking a lap must leave the clock running.
            Assert.True(Clock(form).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub J4_StopHoldsTheTotal()
        Using form As frmMain = Open()
            Click(form, "btnStartTimer")
            Tick(form, 2)
            Click(form, "btnStartTimer")
            Assert.False(Clock(form).Enabled)
            Assert.Equal("2", Find(form, "lblTimeSoFar").Text)
            ' The doubled ampersand displays as a literal "&" in the caption.
            Assert.Equal("Reset && &Start", Find(form, "btnStartTimer").Text)
            Assert.Equal("&Continue", Find(form, "btnLapTimer").Text)
        End Using
    End Sub

    <Fact>
    Public Sub J5_ContinueKeepsBothCounts()
        Using form As frmMain = Open()
            Click(form, "btnStartTimer")
            Tick(form, 3)
            Click(form, "btnLapTimer")
            Tick(form, 1)
            ' While stopped no ticks arrive, so the paused period adds to neither count.
            Click(form, "btnStartTimer")
            Click(form, "btnLapTimer")
            Assert.True(Clock(form).Enabled)
            Assert.Equal("&Stop Timer", Find(form, "btnStartTimer").Text)
            Assert.Equal("&Lap Timer", Find(form, "btnLapTimer").Text)
            Tick(form, 1)
            ' Total is 3 + 1 + 1 = 5 because Continue keeps the total.
            Assert.Equal("5", Find(form, "lblTimeSoFar").Text)
            Click(form, "btnLapTimer")
            ' The lap base survives the stop, so the lap is 1 + 1 = 2.
            Assert.Equal("2", Find(form, "lblLapTime").Text)
        End Using
    End Sub

    <Fact>
    Public Sub J6_ResetAndStartClearsBothCounts()
        Using form As frmMain = Open()
            Click(form, "btnStartTimer")
            Tick(form, 3)
            Click(form, "btnLapTimer")
            Tick(form, 2)
            Click(form, "btnStartTimer")
            ' A second click while stopped is Reset & Start, which zeroes both counts and hides
            ' the lap label.
            Click(form, "btnStartTimer")
            Assert.True(Clock(form).Enabled)
            Assert.False(Find(form, "lblLapTime").Visible)
            Tick(form, 1)
            Assert.Equal("1", Find(form, "lblTimeSoFar").Text)
            Click(form, "btnLapTimer")
            Assert.Equal("1", Find(form, "lblLapTime").Text)
        End Using
    End Sub

    <Fact>
    Public Sub J7_ExitStopsTheTimerAndClosesTheWindow()
        ' Using is not used here because Exit disposes the form itself.
        Dim form As frmMain = Open()
        Click(form, "btnStartTimer")
        Click(form, "btnExit")
        ' The timer can still be read by reflection after disposal, which confirms Exit stopped
        ' it.
        Assert.False(Clock(form).Enabled)
        Assert.True(form.IsDisposed)
    End Sub

End Class
