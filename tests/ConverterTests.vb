Imports GarleNex.My

Public Class ConverterTests

    <Fact>
    Public Sub BuildFileFormatJoinsTheChosenSettings()
        With MyProject.Forms.Form1
            .rdbRes320.Checked = True
            .rdbMedium.Checked = True
            .rdb30FPS.Checked = True
            .rdb43.Checked = True
            .rdb44khz.Checked = True
            .cbxBitRate.Text = "128"
        End With
        Assert.Equal(" -y -i ""in.avi"" -s 320x240 -b 350k -r 30 -aspect 4:3 -ar 44100 -ab 128k -ac 2 -f psp ""out.mp4""",
                     Core.BuildFileFormat("in.avi", "out.mp4"))
    End Sub

End Class
