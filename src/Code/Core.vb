Namespace Cylaza.Mediware.CAS.Core

    'Conditions that a BLL turns into a WHERE clause, with the values as parameters
    Public Class Criteria
        ''' <summary>
        ''' Each entry holds field, operator, value and conjunction, read by position in Db.Query;
        ''' field and operator are pasted into the SQL text, and only the value becomes a parameter.
        ''' </summary>
        Friend ReadOnly Items As New List(Of Object())

        Public Sub Add(field As String, [operator] As String, value As Object, conjunction As String)
            ' An empty or Nothing conjunction becomes AND, since VB compares Nothing equal to "".
            ' The first entry's conjunction is never written because WHERE takes its place.
            Items.Add({field, [operator], value, If(conjunction = "", "AND", conjunction)})
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class

    Public Class HospitalDto
        Public Property HospitalName As String = ""
        Public Property HospitalAddress1 As String = ""
        Public Property HospitalAddress2 As String = ""
        Public Property HospitalAddress3 As String = ""
        Public Property HospitalAddress4 As String = ""
        Public Property CentralHospital As Boolean
        Public Property UserLoginValidityIntervel As Integer
    End Class

    Public Class DoctorDto
    End Class

    Public Class SpecialityDto
    End Class

End Namespace
