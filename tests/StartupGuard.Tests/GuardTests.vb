<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class GuardTests

    <Fact>
    Public Sub SmokeStartShowsGuardIcon()
        Using form As New FrmMain
            form.Show()
            Assert.NotNull(form.NIcon.Icon)
        End Using
    End Sub

End Class
