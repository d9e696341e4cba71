Public Class ColorTests

    Private Shared Function Colors(Layout As String) As List(Of String)
        Return Main.PfList.Where(Function(l) l.StartsWith("DispColors" & vbTab) AndAlso l.Split(ControlChars.Tab)(2) = "ColorLayoutId=" & Layout).
            Select(Function(l) String.Join(vbTab, l.Split(ControlChars.Tab).Skip(3))).ToList
    End Function

    <Fact>
    Public Sub WaterfallDialogWritesTheChosenColour()
        Using e As New Editor("SDS200")
            Editor.Answer(Of FrmWaterfallDemoScreen)(Sub(d)
                                                          Dim Red = Editor.Find(Of GroupBox)(d, "groupBox1").Controls.OfType(Of ColorButtons).First(Function(b) b.ColorName = "Red")
                                                          GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Red, {EventArgs.Empty})
                                                          Editor.Find(Of Button)(d, "button_Close").PerformClick()
                                                      End Sub)
            Editor.Press(Editor.Find(Of Button)(e.Form, "button_swfColors"))
            Assert.Equal("WfColors" & vbTab & "ff0000" & vbTab & "00fbf7", e.Line("WfColors").Substring(0, 22))
        End Using
    End Sub

    <Fact>
    Public Sub DisplayCustomizerTestColorsCopyToAndReset()
        Using e As New Editor("SDS200")
            Dim Page = e.Form.TabControlDisplayCustomizer1
            Dim Defaults = Colors("1")
            Editor.Press(Page.ButtonSetTestColors)
            Dim Test = Colors("1")
            Assert.True(Test.All(Function(l) l.StartsWith("00ff00" & vbTab & "0000ff")))

            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            Editor.Press(Page.ButtonCopyTo)
            Assert.Equal(Test, Colors("6"))

            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            Editor.Press(Page.ButtonResetDefault)
            Assert.Equal(Defaults, Colors("1"))
        End Using
    End Sub

End Class
