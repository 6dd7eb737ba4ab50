' Stand-in for System.Data.OleDb's data adapter and command builder with the Microsoft Jet 4.0
' provider (see OleDbConnection.vb). Only the members the programs call.
Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return SelectCommand.Fill(dataSet, srcTable)
        End Function
    End Class

    ''' <summary>Declared by AddModel.vb and never used.</summary>
    Public Class OleDbCommandBuilder
    End Class

End Namespace
