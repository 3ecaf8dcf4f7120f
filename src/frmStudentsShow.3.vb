' Each time the form is activated, it reruns the student-changed handler with the current Studcode
' and UcStudents.
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.Math

Partial Public Class frmStudentsShow
    Inherits SAForm

    Private Sub frmStudentsShow_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' The handler is called directly rather than waiting for UcStudents to raise its event.
        Call UcStudents_StudentChanged(Studcode, Me.UcStudents)
    End Sub

End Class
