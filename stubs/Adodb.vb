' Stand-in for the ADODB COM library. The program opens an Access .mdb through the ODBC driver
' "Microsoft Access Driver (*.mdb)", which does not exist here, so Open fails with that reason.
Namespace ADODB

    Public Class Connection
        Public Sub Open(ByVal ConnectionString As String)
            Throw New InvalidOperationException("The Access database can't be opened: the ODBC driver {Microsoft Access Driver (*.mdb)} is not available on this machine.")
        End Sub

        Public Function Execute(ByVal CommandText As String) As Recordset
            Throw New InvalidOperationException("The connection is not open.")
        End Function

        ' Nothing is open, so there is nothing to close.
        Public Sub Close()
        End Sub

        ' Open never succeeds here, so the connection is always closed.
        Public ReadOnly Property State As Integer
            Get
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property
    End Class

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    ' Declared by the program next to each Connection; nothing is called on them.
    Public Class Command
    End Class

    Public Class Recordset
    End Class

End Namespace
