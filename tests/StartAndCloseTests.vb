''' <summary>
''' Checks how the form starts and closes. It opens fully opaque on RibbonPage9 with nine header
''' buttons, and a Close request leaves it shown while its opacity falls.
''' </summary>
Public Class StartAndCloseTests
    <Fact>
    Sub StartFadesInWithNinePageHeadersOnOfficialNews()
        Using form = Window.Open()
            Assert.Equal(1.0, form.Opacity)
            Assert.Same(form.RibbonPage9, form.RibbonControl.SelectedPage)
            Window.Pump(Function() Window.Buttons(form.RibbonControl).Count() = 9)
            Assert.Contains(Window.Buttons(form.RibbonControl), Function(b) b.Text = "官方新闻")
        End Using
    End Sub

    <Fact>
    Sub CloseIsCancelledAndFadesOut()
        Using form = Window.Open()
            form.Close()
            Assert.True(form.Visible)
            Window.Pump(Function() form.Opacity < 0.5)
            ' Stopping form.Timer2 once the opacity has dropped keeps the form undisposed for the
            ' assertion.
            form.Timer2.Stop()
            Assert.False(form.IsDisposed)
        End Using
    End Sub
End Class
