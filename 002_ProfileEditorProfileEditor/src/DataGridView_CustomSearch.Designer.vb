Partial Class DataGridView_CustomSearch

    Private components As System.ComponentModel.IContainer

End Class
