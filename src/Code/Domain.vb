Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Query helpers for the BLL classes below; each call builds a new connection from the IP
    ''' connection string.
    ''' </summary>
    Friend Module Db
        'Runs a query whose values stand as @p0, @p1, ... in the SQL
        Function Query(sql As String, ParamArray values() As Object) As DataTable
            Using con As New Npgsql.NpgsqlConnection(ConfigurationManager.ConnectionStrings("IP").ConnectionString),
                  cmd As New Npgsql.NpgsqlCommand(sql, con)
                For i As Integer = 0 To values.Length - 1
                    ' Parameters are named p0, p1, ... in the order of values, and a Nothing value
                    ' is sent as DBNull so it binds as SQL NULL.
                    cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                Next
                Dim dt As New DataTable
                Using adapter As New Npgsql.NpgsqlDataAdapter(cmd)
                    ' Fill opens and closes the connection itself, so no explicit Open is needed.
                    adapter.Fill(dt)
                End Using
                Return dt
            End Using
        End Function

        ''' <summary>
        ''' Appends a WHERE clause built from the criteria in order; with no items the SQL runs
        ''' unchanged.
        ''' </summary>
        Function Query(sql As String, criteria As Core.Criteria) As DataTable
            Dim where As New StringBuilder
            For i As Integer = 0 To criteria.Items.Count - 1
                Dim item() As Object = criteria.Items(i)
                ' The first item gets WHERE and later ones get their own conjunction. For example,
                ' (mh_code, =, 1, AND) then (status, <>, X, OR) give " WHERE mh_code = @p0 OR
                ' status <> @p1".
                where.Append(If(i = 0, " WHERE ", " " & item(3) & " ") & item(0) & " " & item(1) & " @p" & i)
            Next
            ' Values are passed in item order, so each @p index binds the value from its own item.
            Return Query(sql & where.ToString, criteria.Items.Select(Function(item) item(2)).ToArray)
        End Function
    End Module

    Public Class HospitalBLL
        Public Function Retrieve(criteria As Core.Criteria) As List(Of Core.HospitalDto)
            ' Each row becomes one HospitalDto; CBool and CInt throw if central_hospital or
            ' user_login_validity_interval is NULL.
            Dim dt As DataTable = Query("SELECT * FROM hospital_settings", criteria)
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) New Core.HospitalDto With {
                .HospitalName = r("hospital_name").ToString,
                .HospitalAddress1 = r("address1").ToString,
                .HospitalAddress2 = r("address2").ToString,
                .HospitalAddress3 = r("address3").ToString,
                .HospitalAddress4 = r("address4").ToString,
                .CentralHospital = CBool(r("central_hospital")),
                .UserLoginValidityIntervel = CInt(r("user_login_validity_interval"))}).ToList
        End Function
    End Class

    Public Class MultiHospitalBLL
        Public Function RetrieveAsDt(criteria As Core.Criteria) As DataTable
            ' NULLIF(TRIM(...), '') turns blank address lines into NULL, so callers can tell an
            ' empty line from a filled one.
            Return Query("SELECT mhc_desc AS ""MultiHospitalName"", NULLIF(TRIM(address1), '') AS ""MultiAddress1"", NULLIF(TRIM(address2), '') AS ""MultiAddress2"", " &
                         "NULLIF(TRIM(address3), '') AS ""MultiAddress3"", NULLIF(TRIM(address4), '') AS ""MultiAddress4"" FROM multi_hospital", criteria)
        End Function
    End Class

    Public Class MenuBLL
        'The menu items of a module and type (MM side menu, TM top menu) that the user has rights to in the hospital
        Public Function GetUserMenuData(hoCode As String, userCode As String, userName As String, moduleCode As String, language As String, menuType As String) As DataTable
            ' Returns only menus that have a user_menu_rights row for this hospital and user,
            ' ordered by group order, then group id, then menu id; a missing report_code becomes
            ' 0.
            Return Query("SELECT g.group_id AS ""MenuGroupId"", g.group_name AS ""MenuGroup"", m.menu_id AS ""MenuId"", m.menu_name AS ""MenuName"", m.menu_url AS ""MenuUrl"", " &
                         "COALESCE(m.report_code, 0) AS ""ReportCode"", m.module AS ""Module"", m.tool_button AS ""WMC_TOOLBUTTON"" " &
                         "FROM menu m JOIN menu_group g ON g.group_id = m.group_id JOIN user_menu_rights r ON r.menu_id = m.menu_id " &
                         "WHERE r.mh_code = @p0 AND r.user_code = @p1 AND m.module = @p2 AND m.menu_type = @p3 ORDER BY g.group_order, g.group_id, m.menu_id",
                         hoCode, userCode, moduleCode, menuType)
        End Function

        Public Function GetModuleName(moduleCode As String) As DataTable
            Return Query("SELECT modl_name AS ""MODL_NAME"" FROM modules WHERE modl_code = @p0", moduleCode)
        End Function
    End Class

    Public Class IPBedStatusBLL
        Public Function GetFullNurseStations(hoCode As String) As DataTable
            ' ns_code is returned under two aliases, NS_CODE and NSCode, so callers reading either
            ' name find it.
            Return Query("SELECT ns_code AS ""NS_CODE"", ns_code AS ""NSCode"", nsc_desc AS ""NSC_DESC"" FROM nurse_station WHERE mh_code = @p0 ORDER BY nsc_desc", hoCode)
        End Function
    End Class

    Public Class OPAdvanceBLL
        Public Function GetHospital(hoCode As String) As DataTable
            Return Query("SELECT mh_code AS ""MH_CODE"", mhc_desc AS ""MHC_DESC"" FROM multi_hospital ORDER BY mhc_desc")
        End Function

        Public Function GetCounters(hoCode As String) As DataTable
            ' Returns one hospital's counters sorted by name; CounterHandler uses this both to
            ' list them and to check a posted choice.
            Return Query("SELECT counter_code AS ""CounterCode"", counter_name AS ""CounterName"" FROM counter WHERE mh_code = @p0 ORDER BY counter_name", hoCode)
        End Function
    End Class

    Public Class DoctorBLL
    End Class

    Public Class SpecialityBLL
    End Class

    Public Class SettingsBLL
    End Class

End Namespace
