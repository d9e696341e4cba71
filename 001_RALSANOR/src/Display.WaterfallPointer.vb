Option Compare Text

Partial Public Class Display

    ''' <summary>
    ''' The waterfall of the SDS displays when one is drawn; its PointerX is the x of the pointer
    ''' line that follows the mouse, -1 for none.
    ''' </summary>
    Private Waterfall1 As WaterfallPointer

    Private Class WaterfallPointer
        Public PointerX As Integer = -1
    End Class

    ''' <summary>
    ''' Ends the marker move that a click on the waterfall started, once the scanner has had a
    ''' second to step, and gives back the arrow cursors.
    ''' </summary>
    Private Sub Stop_WaterFall_Move()
        Threading.Thread.Sleep(1000)
        Main.WaterfallMovingMarkerInProgress = False
        If IsHandleCreated Then
            BeginInvoke(Sub()
                            Cursor = Cursors.Arrow
                            fMain.Cursor = Cursors.Arrow
                        End Sub)
        End If
    End Sub

End Class
