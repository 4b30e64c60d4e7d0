Partial Class DataSetScenario
End Class
