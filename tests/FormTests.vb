''' <summary>
''' Each test builds its own WindowsForm1_f, shows it and drives it only through its controls, and
''' the Using block disposes the form at the end. Text goes into richTextBox1, button2 writes the
''' translation into richTextBox2, and button1 empties both boxes. The start test checks the
''' caption, the picture, the icon and the number of direct child controls.
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub StartOpensTheWindowWithItsResources()
        Using form As New WindowsForm1_f
            form.Show()
            Assert.Equal("FR TO TN TRADUCTOR", form.Text)
            Assert.NotNull(form.pictureBox1.Image)
            Assert.NotNull(form.Icon)
            Assert.Equal(8, form.Controls.Count)
        End Using
    End Sub

    <Fact>
    Public Sub TranslateReplacesTheFrenchWords()
        Using form As New WindowsForm1_f
            form.Show()
            form.richTextBox1.Text = "Bonjour maman, j'aime le fromage et la tomate"
            form.button2.PerformClick()
            Assert.Equal("sbah il 5ir mama, ana inhib le jbin w la tmatim", form.richTextBox2.Text)
            ' Words without an entry, such as "la lune", must come back unchanged, with the commas
            ' in place.
            form.richTextBox1.Text = "tunisien, univércité, violet, lever du soleil, la lune"
            form.button2.PerformClick()
            Assert.Equal("tounsi, jém3a, move, chourouk, la lune", form.richTextBox2.Text)
            form.richTextBox1.Text = ""
            form.button2.PerformClick()
            Assert.Equal("", form.richTextBox2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesBothBoxes()
        Using form As New WindowsForm1_f
            form.Show()
            form.richTextBox1.Text = "salut"
            form.button2.PerformClick()
            form.button1.PerformClick()
            Assert.Equal("", form.richTextBox1.Text)
            Assert.Equal("", form.richTextBox2.Text)
        End Using
    End Sub
End Class
