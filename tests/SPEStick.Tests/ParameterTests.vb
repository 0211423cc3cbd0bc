''' <summary>
''' The CV and SWV parameter sets: Default, Save and Load, with the file dialogs answered.
''' </summary>
Public Class ParameterTests
    Inherits FormTest

    ''' <summary>
    ''' Changed values saved to a file, Default, then the file loaded again.
    ''' </summary>
    Private Sub SaveDefaultLoad(fields As NumericUpDown(), changed As Decimal(), defaults As Decimal(), file As String,
                                save As Button, reset As Button, load As Button)
        For i As Integer = 0 To fields.Length - 1
            fields(i).Value = changed(i)
        Next
        ChooseFile(Sub() save.PerformClick(), Path.Combine(Folder, file))
        reset.PerformClick()
        Assert.Equal(defaults, fields.Select(Function(f) f.Value))
        ChooseFile(Sub() load.PerformClick(), Path.Combine(Folder, file))
        Assert.Equal(changed, fields.Select(Function(f) f.Value))
    End Sub

    <Fact>
    Public Sub CVParametersGoToAFileAndBack()
        Start()
        SaveDefaultLoad({Form.NumericUpDown_CV_E0, Form.NumericUpDown_CV_E1, Form.NumericUpDown_CV_E2, Form.NumericUpDown_CV_Slope,
                         Form.NumericUpDown_CV_Cyc}, {-100, 400, -300, 25, 3}, {10, 50, -50, 100, 5}, "set.cv",
                        Form.Btn_cv_save, Form.Btn_cv_default, Form.Btn_cv_load)
    End Sub

    <Fact>
    Public Sub SWVParametersGoToAFileAndBack()
        Start()
        Form.TabControl1.SelectedTab = Form.Tab_SWV
        SaveDefaultLoad({Form.NumericUpDown_SWV_E0, Form.NumericUpDown_SWV_E1, Form.NumericUpDown_SWV_E2, Form.NumericUpDown_SWV_Slope,
                         Form.NumericUpDown_SWV_Cyc, Form.NumericUpDown_SWV_PulseSize, Form.NumericUpDown_SWV_Freq},
                        {-100, 400, -300, 25, 3, 10, 20}, {10, 50, -50, 100, 5, 2, 2}, "set.swv",
                        Form.Btn_swv_save, Form.Btn_swv_default, Form.Btn_swv_load)
    End Sub

    <Fact>
    Public Sub ConfigXmlIsRefusedAsAName()
        Start()
        Dim file As String = Path.Combine(Folder, "config.xml")
        For Each tab As TabPage In {Form.Tab_CV, Form.Tab_SWV}
            Form.TabControl1.SelectedTab = tab
            Dim save As Button = If(tab Is Form.Tab_CV, Form.Btn_cv_save, Form.Btn_swv_save)
            Dim messages As New List(Of String)
            Answer(Sub() save.PerformClick(), Choose(file), Reply("OK", messages))
            Assert.Equal({"The Filename config.xml is not allowed"}, messages)
            Assert.False(IO.File.Exists(file))
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Start()
        Form.AboutToolStripMenuItem1.PerformClick()
        Dim about As Global.SPEStick.AboutBox = Global.SPEStick.My.MyProject.Forms.AboutBox
        Assert.True(about.Visible)
        Assert.Equal("Version 1.0.0.0", about.Label_Version.Text)
    End Sub
End Class
