Imports System.Drawing
Imports System.Windows.Forms
Imports WindowsApplication1

Public Class DevExpressFormsTests

    <Fact>
    Public Sub ScenarioFormShowsItsDesignerLayoutAndItsButtonRunsTheHandler()
        ' Created as General creates it when a scenario is programmed for a later time.
        Using form As New FormProgrammationScenario("10:00")
            form.Show()
            Application.DoEvents()

            Assert.True(form.Visible)
            Assert.Equal(New Size(450, 72), form.ClientSize)
            Assert.Equal(New Rectangle(80, 43, 112, 26), form.BtnMaintenant.Bounds)
            Assert.Equal(New Rectangle(228, 43, 152, 26), form.BrnProgrammation.Bounds)
            Assert.Equal(New Point(0, 0), form.Label1.Location)
            Assert.Same(form.BtnMaintenant, form.CancelButton)

            ' The button sets no DialogResult of its own: OK comes from BrnProgrammation_Click.
            form.BrnProgrammation.PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
    End Sub

End Class
