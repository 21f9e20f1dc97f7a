''' <summary>
''' The typed data set behind Rpt_Createcode's designer: one table "code" with one column "code",
''' the shape of the table that the report prints.
''' </summary>
Public Class Xsd_CreateCode
    Inherits DataSet

    Public Sub New()
        Me.DataSetName = "Xsd_CreateCode"
        Me.Tables.Add("code").Columns.Add("code", GetType(String))
    End Sub
End Class
