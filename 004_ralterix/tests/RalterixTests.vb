<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class RalterixTests

    <Fact>
    Public Sub OpensAtStepOneAndChoosingTheGameSetsItsPath()
        Using form As New Ralterix()
            form.Show()
            Assert.True(form.Frame2.Visible)
            Assert.Equal("Etape 1/6", form.Frame2.Text)
            Assert.True(form._sh2_0.Checked)
            Assert.Equal("C:\Program Files\SSI\Silent Hunter II\Sim\Sim.exe", form.cheminjeu.Text)
            Assert.True(form.suivant1.Enabled)
            form._dc_1.Checked = True
            Assert.Equal("C:\Program Files\Destroyer Command\Sim\Sim.exe", form.cheminjeu.Text)
        End Using
    End Sub
End Class
