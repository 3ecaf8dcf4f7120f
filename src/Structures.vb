''' <summary>A lesson picked up by a drag in FrmStaffTimetable.</summary>
Public Structure TimetableSlot
    Public DayNumber As Integer
    Public Period As Integer
    Public clsscode As String
End Structure

''' <summary>One bar of the attendance chart in frmStudentsShow.</summary>
Public Structure GraphData
    Public Value As Double
    Public Label As String
    Public Colour As Integer
End Structure

''' <summary>A field chosen for a message in frmAdmissionsEmailCentre, with the name of its query column.</summary>
Public Structure FieldList
    Public FieldName As String
    Public SQLName As String
End Structure

Public Enum DataType
    [String]
End Enum
