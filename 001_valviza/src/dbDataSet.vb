''' <summary>
''' A minimal data set holding one empty jiangxiang table, with an adapter class that carries only a
''' ClearBeforeFill flag.
''' </summary>
Public Class dbDataSet
    Inherits System.Data.DataSet

    Public Sub New()
        DataSetName = "dbDataSet"
        Tables.Add(New System.Data.DataTable("jiangxiang"))
    End Sub
End Class

Namespace dbDataSetTableAdapters
    Public Class jiangxiangTableAdapter
        Inherits System.ComponentModel.Component

        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
