Imports System.IO

''' <summary>
''' The rules the jobs rest on: the RPM order checks, the image layout, the old-file reader, and
''' the transfers when the unit stops answering.
''' </summary>
Public Class RuleTests

    Shared Function RpmChecks() As Integer()
        Return {ControlRpmPointsMap1(), ControlRpmPointsMap2(), ControlRpmPointsDutySol()}
    End Function

    <Fact>
    Public Sub RpmRowsMustRiseWithinTheCountAndTheTpsBands()
        Dim form As Form1 = FreshForm1()
        Assert.Equal({0, 0, 0}, RpmChecks())

        Field(form.Ign1Tps3Rpm.Rpm, 5).Value = 4000
        Assert.Equal(1, RpmChecks()(0))
        Field(form.Ign1Tps3Rpm.Rpm, 5).Value = 5000
        form.NrIgnPointsMap1.Value = 8
        Field(form.Ign1Tps1Rpm.Rpm, 10).Value = 100
        Assert.Equal(0, RpmChecks()(0))
        Field(form.Ign1Tps1Rpm.Rpm, 8).Value = 100
        Assert.Equal(1, RpmChecks()(0))

        Field(form.Ign2Tps2Rpm.Rpm, 12).Value = 11000
        Assert.Equal(1, RpmChecks()(1))
        Field(form.SolTps1Rpm.Rpm, 3).Value = 100
        Assert.Equal(1, RpmChecks()(2))

        form.TpsEnable.Checked = False
        Assert.Equal({0, 0, 0}, RpmChecks())
        Field(form.SolTps3Rpm.Rpm, 8).Value = 100
        Assert.Equal(1, RpmChecks()(2))
    End Sub

    <Fact>
    Public Sub CollectedImagePutsEachFieldAtItsAddress()
        Dim form As Form1 = FreshForm1()
        form.StaticAngle.Value = 12.3D
        form.RevLimit.Value = 15000
        Field(form.Ign1Tps1Angle.Angle, 1).Value = 20.5D
        Field(form.Ign2Tps3Angle.Angle, 12).Value = 40
        Field(form.Ign1Tps2Rpm.Rpm, 1).Value = 700
        form.NrIgnPointsMap2.Value = 5
        form.TpsClose.Value = 300
        form.TpsOpen.Value = 780
        Field(form.SolTps3Rpm.Rpm, 1).Value = 900
        Field(form.SolTps2Pw.Pv, 1).Value = 66
        form.Advance.Value = -2.5D
        form.PowerJet2OffTps.Value = 90
        form.MinStartRpm.Value = 600
        form.LaunchRpm.Value = 4500
        Dim image As String = CollectCalibration()
        Dim at As Func(Of Integer, Integer, String) = Function(address, bytes) image.Substring(address * 2, bytes * 2)

        Assert.Equal(LAST_AVR_ADDR * 2, image.Length)
        Assert.Equal("A701", at(DEVICE_VER_ADDR, 2))
        Assert.Equal("7B00", at(STATIC_ANGLE_ADDR, 2))
        Assert.Equal("96", at(REV_LIMIT_ADDR, 1))
        Assert.Equal("CD00CD00", at(ANGLE_TPS1_ADDR, 2) & at(ANGLE_TPS1_ADDR + 24, 2))
        Assert.Equal("9001", at(ANGLE_TPS3_ADDR + 48 + 22, 2))
        Assert.Equal("07", at(REV_TPS2_ADDR + 12, 1))
        Assert.Equal("05", at(NR_IGN_POINTS_ADDR + 2, 1))
        Assert.Equal("012C010C03", at(TPS_ENABLE_ADDR, 5))
        Assert.Equal("09", at(DUTY_SOL_REV_ADDR + 16, 1))
        Assert.Equal("42", at(DUTY_SOL_PW_ADDR + 8, 1))
        Assert.Equal("E7", at(ADVANCE_ADDR, 1))
        Assert.Equal("5A", at(POWERJET_2_ADDR + 3, 1))
        Assert.Equal("5802", at(MIN_START_RPM_ADDR, 2))
        Assert.Equal("2D", at(LAUNCH_RPM_ADDR, 1))
    End Sub

    <Fact>
    Public Sub OldFileWithAValueMissingIsADataError()
        Dim file As String = Path.GetTempFileName() & ".zee"
        IO.File.WriteAllText(file, OldFile("").Replace("16:10 8 ", "16:10 "))
        Dim form As Form1 = FreshForm1()
        Assert.Equal("Data error!" & vbLf, Answering(Sub() form.OpenToolStripMenuItem.PerformClick(), file))
        Assert.Equal(10D, form.NrIgnPointsMap1.Value)
        Assert.Equal(4200D, form.LaunchRpm.Value)
    End Sub

    <Fact>
    Public Sub ProgramAndReadReportAnErrorWhenTheUnitStopsAnswering()
        Dim form As Form1 = Connected()
        form.TextBoxDescription.Text = "Unchanged"
        Field(form.Ign1Tps1Angle.Angle, 2).Value = 44
        UnitAttached = False
        form.ButtonProgram.PerformClick()
        Assert.Equal("error", form.LabelProgram.Text)
        form.ButtonRead.PerformClick()
        Assert.Equal("error", form.LabelRead.Text)
        Assert.True(form.TextBoxDescription.Enabled AndAlso form.AboutToolStripMenuItem.Enabled)
        Assert.Equal("Unchanged       ", form.TextBoxDescription.Text)
        Assert.Equal(44D, Field(form.Ign1Tps1Angle.Angle, 2).Value)
    End Sub

End Class
