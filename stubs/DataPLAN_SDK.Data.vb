' Stand-in for the host SDK's DataPLAN_SDK.Data (the host program is its maker's and not to be had):
' the tables the host merges from its plug-ins; each plug-in brings its own columns.
Namespace DataPLAN_SDK.Data.Common

    Public Class TrashDataTable
        Inherits System.Data.DataTable
        Public Sub New()
            MyBase.New("Trash")
        End Sub
    End Class

    Public Class RelationShipDataTable
        Inherits System.Data.DataTable
        Public Sub New()
            MyBase.New("RelationShip")
        End Sub
    End Class

End Namespace

Namespace DataPLAN_SDK.Data.Security

    Public Class Security_UserActionDataTable
        Inherits System.Data.DataTable
        Public Sub New()
            MyBase.New("Security_UserAction")
        End Sub
    End Class

End Namespace
