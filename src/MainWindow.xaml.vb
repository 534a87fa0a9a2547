''' <summary>
''' Provides the window's own title-bar controls: two buttons minimize or close it, and pressing the
''' left mouse button on either of two rectangles moves it.
''' </summary>
Class MainWindow

  Private Sub MinimizeButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles MinimizeButton.Click
    '
    ' To minimize the window
    '
    Me.WindowState = Windows.WindowState.Minimized
  End Sub

  Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles CloseButton.Click
    '
    ' To close the window
    '
    Me.Close()
  End Sub

  ''' <summary>
  ''' DragMove only works while the left button is held down, so it is called from the button-down
  ''' event rather than on click.
  ''' </summary>
  Private Sub ShineRct_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles ShineRct.MouseLeftButtonDown
    '
    ' To drag the window
    '
    Me.DragMove()
  End Sub

  Private Sub TitleBarRct_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles TitleBarRct.MouseLeftButtonDown
    '
    ' To drag the window
    '
    Me.DragMove()
  End Sub
End Class
