Public Class InputTests

    <Fact>
    Public Sub VerifyInputReportsAZeroStackHeight()
        DefinePointProject()
        Source.dStackHeight = 0
        Main.txtDisplay.Clear()
        Assert.StartsWith("Un-Correct", Assert.Single(CloseDialogs(AddressOf modSetup.VerifyInput)))
        Assert.Contains("Insert a positive value for the stack height.", Main.txtDisplay.Text)
    End Sub

    <Fact>
    Public Sub InputSummaryShowsTheStackTemperature()
        DefinePointProject()
        Main.txtDisplay.Clear()
        Main.WriteSource()
        Assert.Contains("Emission temperature (K): 400", Main.txtDisplay.Text)
    End Sub

    <Fact>
    Public Sub FumigationOkWithInverseBreakUpOnly()
        DefinePointProject()
        Using f As New frmFumigation
            f.Show()
            f.chkInversionFumigation.Checked = True
            f.chkShorelineFumigation.Checked = False
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
        End Using
        Assert.True(Fumigation.bInverseFumigation)
        Assert.True(InputDefined.bFumigation)
    End Sub

    <Fact>
    Public Sub CircularSourceReloadsIntoItsForm()
        DefinePointProject()
        Source.sSourceType = Sources.AREACIRC.ToString
        Source.dInitialVerticalDimension = 3
        Source.dReleaseHeight = 2
        Source.dRadius = 10
        Using f As New frmSource
            f.Show()
            Assert.Equal("3", f.txtInitialVerticalDimension.Text)
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
        End Using
        Assert.Equal(3.0, Source.dInitialVerticalDimension)
    End Sub

    <Fact>
    Public Sub StoredBpipprmFileShowsInItsForm()
        DefinePointProject()
        BuildingDownwash.bNotUsed = False
        BuildingDownwash.bBPIPPRM = True
        BuildingDownwash.sBPIPPRMFile = Path.GetTempFileName()
        Using f As New frmBuildingDownwash
            f.Show()
            Assert.Equal(BuildingDownwash.sBPIPPRMFile, f.txtBPIPPRM.Text)
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
        End Using
        Assert.True(InputDefined.bBuilding)
    End Sub

End Class
