Namespace blank_setDataSetTableAdapters

    ''' <summary>
    ''' Reads and writes the questions table of the open set file.
    ''' </summary>
    Partial Public Class questionsTableAdapter
        Inherits System.ComponentModel.Component

        Public Property Connection As New OleDb.OleDbConnection
        Public Property ClearBeforeFill As Boolean = True

        Public Function Fill(ByVal dataTable As blank_setDataSet.questionsDataTable) As Integer
            Return 0
        End Function

        Public Function Update(ByVal dataTable As blank_setDataSet.questionsDataTable) As Integer
            Return 0
        End Function

        Public Function FilterAll(ByVal dataTable As blank_setDataSet.questionsDataTable, ByVal question As String, ByVal q1 As String, ByVal q2 As String, ByVal q3 As String, ByVal explain As String) As Integer
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Reads and writes the authortable (set properties) of the open set file.
    ''' </summary>
    Partial Public Class authortableTableAdapter
        Inherits System.ComponentModel.Component

        Public Property Connection As New OleDb.OleDbConnection
        Public Property ClearBeforeFill As Boolean = True

        Public Function Fill(ByVal dataTable As blank_setDataSet.authortableDataTable) As Integer
            Return 0
        End Function

        Public Function Update(ByVal dataTable As blank_setDataSet.authortableDataTable) As Integer
            Return 0
        End Function
    End Class

End Namespace
