Partial Class DataSetLayout
End Class
