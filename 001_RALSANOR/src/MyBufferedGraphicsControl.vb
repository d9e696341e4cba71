''' <summary>
''' Draws Image stretched over the display rectangle into a back buffer; painting just copies that
''' buffer to the screen.
''' </summary>
Public Class MyBufferedGraphicsControl

    Dim GraphicManager As BufferedGraphicsContext = BufferedGraphicsManager.Current
    Dim ManagedBackBuffer As BufferedGraphics

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Deactivate the default dual buffer used by ControlPaint
        Me.SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.OptimizedDoubleBuffer, False)

        ' The user will take care of raising the Paint event (by invalidating the panel)
        ' The actual disegnation will be done in the OnPaint overridden method
        ' So, we don't want Windows to erase the background or any other stuff that may flicker
        Me.SetStyle(ControlStyles.Opaque Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)

        ' Add any initialization after the InitializeComponent() call.
        Me_Resize(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' A BufferedGraphics has a fixed size, so the buffer is rebuilt and redrawn on every resize.
    ''' </summary>
    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Free the existing back buffer resource, if any, to avoid unnecessary GDI object creation. 
        If ManagedBackBuffer IsNot Nothing Then ManagedBackBuffer.Dispose()
        ManagedBackBuffer = Nothing
        ' Set the maximum size for the primary graphics buffer
        ' of the buffered graphics context for the applications
        ' display surface. This will allocate a buffer if one 
        ' does not yet exist.
        GraphicManager.MaximumBuffer = New Size(Me.Width + 1, Me.Height + 1)

        ' Alocate a graphics buffer the size of this form
        ' using the form's Graphics object as the template.
        Try
            Using g As Graphics = Me.CreateGraphics
                ManagedBackBuffer = GraphicManager.Allocate(g, Me.DisplayRectangle)
            End Using
            ' Draw to the back buffer.
            DrawToBuffer()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If ManagedBackBuffer IsNot Nothing Then ManagedBackBuffer.Dispose()
    End Sub

    ''' <summary>
    ''' MyBase.OnPaint is not called, so Paint event handlers never run. Render errors, such as a
    ''' missing buffer, are swallowed.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ManagedBackBuffer.Render(e.Graphics)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The Opaque style disables background erasing, so the fill clears any earlier image first.
    ''' Invalidate runs whether or not an image is set.
    ''' </summary>
    Private Sub DrawToBuffer()

        If ManagedBackBuffer Is Nothing Then Return

        Using br As New SolidBrush(Me.BackColor)
            ManagedBackBuffer.Graphics.FillRectangle(br, Me.DisplayRectangle)
        End Using

        If _Image IsNot Nothing Then
            ManagedBackBuffer.Graphics.DrawImage(_Image, Me.DisplayRectangle)
        End If
        Invalidate()

    End Sub

    Private _Image As Image
    ''' <summary>
    ''' The control keeps a reference to the image and never disposes it, so the caller owns it.
    ''' Setting it redraws at once.
    ''' </summary>
    Public Property Image As Image
        Set(ByVal NewImage As Image)
            _Image = NewImage
            DrawToBuffer()

        End Set
        Get
            Return _Image
        End Get
    End Property

End Class
