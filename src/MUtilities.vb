Module MUtilities

  Dim objTimer As System.Timers.Timer
  Dim _strModuleName As String = "MUtilities"
  Dim blnTimeElapsed As Boolean = False

  ''' <summary>
  ''' Blocks the calling thread for about intInterval milliseconds. Elapsed runs on a pool thread
  ''' and sets the flag. An Interval of zero or less throws and goes to HandleException.
  ''' </summary>
  Friend Sub Pause(ByVal intInterval As Integer)

    Try
      objTimer = New System.Timers.Timer
      objTimer.AutoReset = False
      AddHandler objTimer.Elapsed, AddressOf OnTimedEvent
      objTimer.Interval = intInterval
      ' Reset before enabling, so a flag left True by an earlier pause doesn't end this one at
      ' once.
      blnTimeElapsed = False
      objTimer.Enabled = True

      While Not blnTimeElapsed
      End While

    Catch ex As Exception

      ' display an exception, as appropriate
      HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Same wait, but pumps messages, so clicks and repaints run during the pause.
  ''' </summary>
  Friend Sub PauseForEvents(ByVal intInterval As Integer)

    Try
      objTimer = New System.Timers.Timer
      objTimer.AutoReset = False
      AddHandler objTimer.Elapsed, AddressOf OnTimedEvent
      objTimer.Interval = intInterval
      blnTimeElapsed = False
      objTimer.Enabled = True

      While Not blnTimeElapsed
        Application.DoEvents()
      End While

    Catch ex As Exception

      ' display an exception, as appropriate
      HandleException(_strModuleName, ex)
    End Try
  End Sub

  Private Sub OnTimedEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

    blnTimeElapsed = True
  End Sub

  <Runtime.InteropServices.DllImport("msvcr71.dll", CallingConvention:=Runtime.InteropServices.CallingConvention.Cdecl)> _
  Public Function _controlfp(ByVal n As Integer, _
                             ByVal mask As Integer) _
                             As Integer
  End Function

End Module
