''' <summary>
''' Checks that the main window loads its status-bar images, picture and icon, and that the About
''' button opens a box showing the product name and version, whose OK button closes it with
''' DialogResult.OK.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowHasItsImagesAndIcon()
        Using main = OpenMain()
            Assert.NotNull(main.ToolStripStatusLabel1.Image)
            Assert.NotNull(main.ToolStripStatusLabel2.Image)
            Assert.NotNull(main.PictureBox1.Image)
            Assert.NotNull(main.Icon)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndOkClosesIt()
        Using main = OpenMain()
            Dim about As About = Nothing
            ClickThrough(main.BtnAbout, Sub(dialog)
                                            about = CType(dialog, About)
                                            about.OKButton.PerformClick()
                                        End Sub)
            Assert.Equal("Excel自动合并工具", about.LabelProductName.Text)
            ' About_Load puts 版本 before the assembly version, so this test depends on the version
            ' being 1.0.0.0.
            Assert.Equal("版本 1.0.0.0", about.LabelVersion.Text)
            Assert.Equal(DialogResult.OK, about.DialogResult)
        End Using
    End Sub

End Class
