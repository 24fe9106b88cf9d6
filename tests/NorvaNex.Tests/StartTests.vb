''' <summary>
''' Opens the main form and checks its starting state: sixteen tabs, the input and output type lists
''' with their counts and default picks, and the library start, show and stop calls in the trace,
''' with stop as the last line once the form closes.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub ProgramStartsFillsTheTypeListsAndStopsTheLibraryOnClose()
        Dim f = ShowForm()
        Assert.Equal(16, f.TabControl1.TabPages.Count)
        Assert.Equal(43, f.InCombo.Items.Count)
        Assert.Equal("LightWave", f.InCombo.Text)
        Assert.Equal(45, f.OutCombo.Items.Count)
        Assert.Equal("LightWave (original)", f.OutCombo.Text)
        Assert.Contains("At3d_Start", TraceLines())
        Assert.Contains("At3d_Show", TraceLines())
        f.Close()
        Assert.Equal("At3d_Stop", TraceLines().Last())
    End Sub
End Class
