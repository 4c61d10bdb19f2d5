Partial Public Class DataSetDadosAdd
    
    Partial Public Class DadosAddDataTable
    End Class
    
End Class
