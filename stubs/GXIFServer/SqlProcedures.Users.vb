' Stand-in for the HotelGXIF database's user-group setup: UT_AddUserGroup groupname
' (frmLoginGroupAdd, after it adds a group) gives the new group its rights rows in
' Sys_Group_Quanxian, one for each module of Sys_Menu_List, all off (Use_Flag 0), which
' frmLoginLimit then lists and sets and the login reads for GetUserLimits.
Imports System.Data

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        Private Sub RegisterUsers()
            Proc("UT_AddUserGroup", "GroupName", AddressOf AddUserGroup)
        End Sub

        Private Shared Sub AddUserGroup(ByVal c As ProcCall)
            Dim g As Object = c.Scalar("SELECT Group_No FROM User_Group WHERE Group_Name=@GroupName ORDER BY Group_No LIMIT 1")
            If g Is DBNull.Value Then Return
            c.SetArg("GroupNo", Convert.ToString(g))
            c.Run("INSERT INTO Sys_Group_Quanxian(Group_No,Modul_Name,Modul_Caption,Use_Flag)" &
                  " SELECT @GroupNo,m.Modul_Name,ifnull((SELECT q.Modul_Caption FROM Sys_Group_Quanxian q WHERE q.Modul_Name=m.Modul_Name LIMIT 1),m.Modul_Name),0" &
                  " FROM (SELECT DISTINCT Modul_Name FROM Sys_Menu_List) m" &
                  " WHERE NOT EXISTS(SELECT 1 FROM Sys_Group_Quanxian x WHERE x.Group_No=@GroupNo AND x.Modul_Name=m.Modul_Name)")
        End Sub

    End Class

End Namespace
