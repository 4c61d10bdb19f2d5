Partial Public Class DataSetEstoqueSimples

End Class
