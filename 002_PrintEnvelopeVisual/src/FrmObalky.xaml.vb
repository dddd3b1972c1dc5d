' Lets the user drag a sender block, a recipient block and a logo image around a canvas to place
' them on an envelope layout. Pressing the left button on one of them records its Canvas position
' and the pointer position, and captures the mouse. Each move then shifts the element by the
' pointer's change, keeps it inside the canvas and draws dashed guides from the start rectangle to
' the current one. Releasing the button clears the dragged element and hides the guides. The three
' handlers share the position fields and the six guide shapes, so a drag needs its press before
' its moves.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Documents
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Shapes
Imports Microsoft.Win32

Imports System.Windows.Markup 'Pro načtení XAML při běhu aplikace
Imports System.Xml 'Pro načtení XAML při běhu


Public Class frmObalky

    ''' <summary>
    ''' Kontejner must point at the canvas before any drag starts, because every pointer position
    ''' and every bound in the handlers is measured against it.
    ''' </summary>
    Public Sub New()

        ' Toto volání je požadováno návrháři.
        InitializeComponent()

        ' Přidejte libovolný inicializační kód za volání InitializeComponent().
        Kontejner = DesigningCanvas

        'Handlery pro nastavení tiskových oblastí
        AddHandler Me.ucSenderView1.PreviewMouseLeftButtonDown, AddressOf MouseLeftButtonDown
        AddHandler Me.ucSenderView1.PreviewMouseMove, AddressOf MouseMove
        AddHandler Me.ucSenderView1.MouseLeftButtonUp, AddressOf MouseLeftButtonUp
        Me.ucSenderView1.Cursor = System.Windows.Input.Cursors.Hand

        AddHandler Me.ucRecipient.PreviewMouseLeftButtonDown, AddressOf MouseLeftButtonDown
        AddHandler Me.ucRecipient.PreviewMouseMove, AddressOf MouseMove
        AddHandler Me.ucRecipient.MouseLeftButtonUp, AddressOf MouseLeftButtonUp
        Me.ucRecipient.Cursor = System.Windows.Input.Cursors.Hand

        AddHandler Me.imgLogo.PreviewMouseLeftButtonDown, AddressOf MouseLeftButtonDown
        AddHandler Me.imgLogo.PreviewMouseMove, AddressOf MouseMove
        AddHandler Me.imgLogo.MouseLeftButtonUp, AddressOf MouseLeftButtonUp
        Me.imgLogo.Cursor = System.Windows.Input.Cursors.Hand


        ' The dash pattern 1,2 (one unit drawn, two blank, in stroke-thickness units) is shared by
        ' the four corner lines and the two outline rectangles.
        Dim dashPattern As New List(Of Double)
        dashPattern.Add(1)
        dashPattern.Add(2)

        ' There is one line per corner, joining each corner of the starting rectangle to the same
        ' corner of the current rectangle while dragging.
        Path1 = New Line
        Path2 = New Line
        Path3 = New Line
        Path4 = New Line

        Path1.Stroke = Brushes.Blue
        Path2.Stroke = Brushes.Blue
        Path3.Stroke = Brushes.Blue
        Path4.Stroke = Brushes.Blue

        Path1.Width = DesigningCanvas.Width
        Path1.Height = DesigningCanvas.Height
        Path1.StrokeDashArray = New DoubleCollection(dashPattern)

        Path2.Width = DesigningCanvas.Width
        Path2.Height = DesigningCanvas.Height
        Path2.StrokeDashArray = New DoubleCollection(dashPattern)

        Path3.Width = DesigningCanvas.Width
        Path3.Height = DesigningCanvas.Height
        Path3.StrokeDashArray = New DoubleCollection(dashPattern)

        Path4.Width = DesigningCanvas.Width
        Path4.Height = DesigningCanvas.Height
        Path4.StrokeDashArray = New DoubleCollection(dashPattern)


        FirstPosition = New Rectangle
        FirstPosition.Stroke = Brushes.DarkGray
        FirstPosition.StrokeDashArray = New DoubleCollection(dashPattern)

        CurrentPosition = New Rectangle
        CurrentPosition.Stroke = Brushes.DarkGray
        CurrentPosition.StrokeDashArray = New DoubleCollection(dashPattern)

        ' Because they are added after the XAML children, the guides render above the draggable
        ' elements when their ZIndex is equal.
        DesigningCanvas.Children.Add(Path1)
        DesigningCanvas.Children.Add(Path2)
        DesigningCanvas.Children.Add(Path3)
        DesigningCanvas.Children.Add(Path4)
        DesigningCanvas.Children.Add(FirstPosition)
        DesigningCanvas.Children.Add(CurrentPosition)

    End Sub

#Region "Handlery"

    ''' <summary>
    ''' These hold the element's Canvas.Left and Canvas.Top at press time, which are the fixed start
    ''' of every guide line and of FirstPosition.
    ''' </summary>
    Dim FirstXPos As Double
    Dim FirstYPos As Double
    Dim FirstArrowXPos As Double
    Dim FirstArrowYPos As Double
    ''' <summary>
    ''' This is the pointer position at the previous move, or at the press, and each move's shift is
    ''' measured from it.
    ''' </summary>
    Dim LastArrowXPos As Double
    Dim LastArrowYPos As Double
    Dim Kontejner As Canvas
    ''' <summary>
    ''' This holds the element being dragged, and it is Nothing outside a drag, so moves without a
    ''' press change nothing.
    ''' </summary>
    Dim MovingObject As Object = Nothing
    Dim Path1 As Line
    Dim Path2 As Line
    Dim Path3 As Line
    Dim Path4 As Line
    Dim FirstPosition As Rectangle
    Dim CurrentPosition As Rectangle


    ''' <summary>
    ''' Ends a drag. Clearing MovingObject stops MouseMove from acting, and releasing capture
    ''' returns pointer events to normal routing. The guides stay hidden until the next drag moves.
    ''' </summary>
    Private Sub MouseLeftButtonUp(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        MovingObject = Nothing
        sender.ReleaseMouseCapture()

        Path1.Visibility = System.Windows.Visibility.Hidden
        Path2.Visibility = System.Windows.Visibility.Hidden
        Path3.Visibility = System.Windows.Visibility.Hidden
        Path4.Visibility = System.Windows.Visibility.Hidden
        FirstPosition.Visibility = System.Windows.Visibility.Hidden
        CurrentPosition.Visibility = System.Windows.Visibility.Hidden

    End Sub

    Private Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)

        ' Only the element that received the press is moved, and only while the left button stays
        ' down.
        If e.LeftButton = Input.MouseButtonState.Pressed AndAlso sender Is MovingObject Then

            Dim ArrowXPos As Double, ArrowYPos As Double
            Dim NewLeft As Double
            Dim NewTop As Double
            Dim ObjectWidth As Double
            Dim ObjectHeight As Double

            ArrowXPos = e.GetPosition(Kontejner).X 'První,co se udělá, se vezme aktuální pozice myši a uloží do proměnne
            ArrowYPos = e.GetPosition(Kontejner).Y
            ' These calls, like GetValue and SetValue on sender, are late-bound on Object, so the
            ' same handlers serve both the user controls and the image.
            ObjectWidth = MovingObject.ActualWidth
            ObjectHeight = MovingObject.ActualHeight
            'Logika je proto, že se neposouvá celý objekt, ale pouze (na první otočku / pohyb)
            'ukazatel myši. Když se jen posune normálně, tak se ukazatel myši vzdálí o nějakou vzdálenost od "uchopeného místa"
            'objektu a tak je potřeba naši novou pozici položit na tuto vzdálenost. Ale na následné posuny už se nepoužije, protože když pak myš stojí
            'ona vzdálenost je už uchopený bod na objektu.
            NewLeft = sender.GetValue(Canvas.LeftProperty) + ArrowXPos - LastArrowXPos
            ' Example: with Left 50, a previous pointer X of 100 and a current X of 110, NewLeft
            ' is 60.
            NewTop = sender.GetValue(Canvas.TopProperty) + ArrowYPos - LastArrowYPos

            ' Clamping keeps the element inside the canvas. With a canvas ActualWidth of 400 and
            ' an element width of 120, a NewLeft of 300 becomes 280, and a negative NewLeft
            ' becomes 0.
            If NewLeft < 0 Then
                NewLeft = 0
            End If
            If (NewLeft + ObjectWidth > Kontejner.ActualWidth) Then
                NewLeft = Kontejner.ActualWidth - ObjectWidth
            End If

            If NewTop < 0 Then
                NewTop = 0
            End If
            If (NewTop + ObjectHeight > Kontejner.ActualHeight) Then
                NewTop = Kontejner.ActualHeight - ObjectHeight
            End If

            sender.SetValue(Canvas.LeftProperty, NewLeft)
            sender.SetValue(Canvas.TopProperty, NewTop)
            ' Storing the pointer here makes the next move's shift relative to this move rather
            ' than to the press.
            LastArrowXPos = ArrowXPos
            LastArrowYPos = ArrowYPos

            ' Path1 joins the top-left corners of the start and current rectangles. Path2, Path3
            ' and Path4 offset both ends by the width, the height or both, so they join the
            ' top-right, bottom-left and bottom-right corners.
            Path1.X1 = FirstXPos
            Path1.Y1 = FirstYPos
            Path1.X2 = NewLeft
            Path1.Y2 = NewTop
            Path2.X1 = Path1.X1 + ObjectWidth
            Path2.Y1 = Path1.Y1
            Path2.X2 = Path1.X2 + ObjectWidth
            Path2.Y2 = Path1.Y2
            Path3.X1 = Path1.X1
            Path3.Y1 = Path1.Y1 + ObjectHeight
            Path3.X2 = Path1.X2
            Path3.Y2 = Path1.Y2 + ObjectHeight
            Path4.X1 = Path1.X1 + ObjectWidth
            Path4.Y1 = Path1.Y1 + ObjectHeight
            Path4.X2 = Path1.X2 + ObjectWidth
            Path4.Y2 = Path1.Y2 + ObjectHeight

            ' FirstPosition outlines where the element was when pressed, and CurrentPosition
            ' outlines where it is now; both use its current size.
            FirstPosition.Width = ObjectWidth
            FirstPosition.Height = ObjectHeight
            FirstPosition.SetValue(Canvas.LeftProperty, FirstXPos)
            FirstPosition.SetValue(Canvas.TopProperty, FirstYPos)

            CurrentPosition.Width = ObjectWidth
            CurrentPosition.Height = ObjectHeight
            CurrentPosition.SetValue(Canvas.LeftProperty, Path1.X2)
            CurrentPosition.SetValue(Canvas.TopProperty, Path1.Y2)

            Path1.Visibility = System.Windows.Visibility.Visible
            Path2.Visibility = System.Windows.Visibility.Visible
            Path3.Visibility = System.Windows.Visibility.Visible
            Path4.Visibility = System.Windows.Visibility.Visible
            FirstPosition.Visibility = System.Windows.Visibility.Visible
            CurrentPosition.Visibility = System.Windows.Visibility.Visible

        End If
    End Sub


    ''' <summary>
    ''' Starts a drag by reading Canvas.Left and Canvas.Top from the element, so each draggable
    ''' element needs these set; unset values read as NaN.
    ''' </summary>
    Private Sub MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        FirstXPos = sender.GetValue(Canvas.LeftProperty)
        FirstYPos = sender.GetValue(Canvas.TopProperty)

        FirstArrowXPos = e.GetPosition(Kontejner).X
        FirstArrowYPos = e.GetPosition(Kontejner).Y

        ' Seeding the last pointer position with the press position makes the first move's shift
        ' start from the point where the element was grabbed.
        LastArrowXPos = FirstArrowXPos
        LastArrowYPos = FirstArrowYPos

        MovingObject = sender
        ' Moves and the release keep coming to the element while the pointer is off it.
        sender.CaptureMouse()

    End Sub

#End Region

    Private Sub btnCancel_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
