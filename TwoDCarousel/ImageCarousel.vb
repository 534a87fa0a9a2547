''' <summary>
''' A 2D carousel: the pictures of the folder Images beside the program turn on an ellipse that fills
''' the control, the front ones larger and on top. The mouse steers it: left of the centre it turns one
''' way, right of it the other, faster further from the centre.
''' </summary>
Public Class ImageCarousel
  Inherits Canvas

  Private _angle As Double
  Private _speed As Double = 0.01

  Public Sub New()
    '
    ' A background, so that the mouse is seen between the pictures too
    '
    Background = Brushes.Transparent
  End Sub

  Private Sub ImageCarousel_Loaded(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles Me.Loaded
    '
    ' To read the pictures, in name order, and start turning
    '
    Dim folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images")
    If Directory.Exists(folder) Then
      For Each file In Directory.GetFiles(folder).OrderBy(Function(name) name)
        If {".png", ".jpg", ".jpeg", ".bmp", ".gif"}.Contains(Path.GetExtension(file).ToLowerInvariant()) Then
          Children.Add(New Image With {.Source = New BitmapImage(New Uri(file)), .Stretch = Stretch.Uniform})
        End If
      Next
    End If
    AddHandler CompositionTarget.Rendering, AddressOf Turn
  End Sub

  Private Sub ImageCarousel_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
    '
    ' To steer: the further the mouse is from the centre, the faster it turns that way
    '
    _speed = (ActualWidth / 2 - e.GetPosition(Me).X) / ActualWidth * 0.1
  End Sub

  Private Sub Turn(ByVal sender As Object, ByVal e As EventArgs)
    '
    ' To turn one step and lay the pictures out evenly on the ellipse: the lower a picture stands,
    ' the nearer it is, so the larger and the higher in Z
    '
    _angle += _speed
    Dim size = Math.Min(ActualWidth, ActualHeight) / 3
    For i = 0 To Children.Count - 1
      Dim angle = _angle + i * 2 * Math.PI / Children.Count
      Dim depth = (Math.Sin(angle) + 1) / 2
      Dim picture = CType(Children(i), Image)
      picture.Width = size * (0.5 + depth / 2)
      picture.Height = picture.Width
      SetLeft(picture, ActualWidth / 2 + (ActualWidth - size) / 2 * Math.Cos(angle) - picture.Width / 2)
      SetTop(picture, ActualHeight / 2 + (ActualHeight - size) / 2 * Math.Sin(angle) - picture.Height / 2)
      SetZIndex(picture, CInt(depth * 1000))
    Next
  End Sub
End Class
