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

      While Not Threading.Volatile.Read(blnTimeElapsed)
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

  ''' <summary>
  ''' Asks the system's browser or mail program to open a web or mail link. Mono on Linux no longer
  ''' hands a link given to Process.Start on to xdg-open, so there the link goes to xdg-open itself.
  ''' </summary>
  Friend Sub OpenLink(ByVal strLink As String)
    If Environment.OSVersion.Platform = PlatformID.Unix Then
      Process.Start("xdg-open", strLink)
    Else
      Process.Start(strLink)
    End If
  End Sub

  ''' <summary>
  ''' Shows the help file in the help viewer. Mono's Help.ShowHelp does nothing when given a
  ''' HelpNavigator, so on Linux the file itself goes to the viewer, whatever the navigator.
  ''' </summary>
  Friend Sub ShowHelpFile(ByVal objParent As Control, ByVal strFile As String, ByVal eNavigator As HelpNavigator, Optional ByVal objParameter As Object = Nothing)
    If Environment.OSVersion.Platform = PlatformID.Unix Then
      Help.ShowHelp(objParent, strFile)
    Else
      Help.ShowHelp(objParent, strFile, eNavigator, objParameter)
    End If
  End Sub

  <Runtime.InteropServices.DllImport("msvcr71.dll", CallingConvention:=Runtime.InteropServices.CallingConvention.Cdecl)> _
  Public Function _controlfp(ByVal n As Integer, _
                             ByVal mask As Integer) _
                             As Integer
  End Function

End Module
