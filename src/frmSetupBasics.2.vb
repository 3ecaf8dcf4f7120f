' When the form is activated, fills the school controls once from the CurrentSchool table, then on
' every activation reloads the timetable dates, colours, day patterns, terms and pre-tests before
' setting LoadedFlag. mBasicsActivated makes later activations skip the school fields.
Option Explicit On

Imports SchoolInfo
Imports RDAL

Partial Public Class frmSetupBasics
    Inherits SAForm

    Private mBasicsActivated As Boolean

    ''' <summary>
    ''' Activated fires every time the form regains focus, not just on first show, so all of this
    ''' reloads from the database each time. The school fields are filled only on the first.
    ''' </summary>
    Private Sub frmSetupBasics_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim myTable As DataTable
        Dim NCYears As String
        Dim i As Integer

        pbTimetableDates.Value = 0
        If Not mBasicsActivated Then
        mBasicsActivated = True
        myTable = Database.GetDatabaseTable("Select * FROM CurrentSchool", Database.dcSchool)
        ' No row means a new school, so LA gets a default instead of stored values.
        If myTable.Rows.Count = 0 Then
            MsgBox("New school. Please supply all relevant information")
            If optPrivate.Checked Then
                cmbLA.Items.Clear()
                cmbLA.Items.Add("Independent")
                cmbLA.Text = "Independent"
            Else
                cmbLA.Text = cmbLA.Items(0)
            End If
        Else

            ' A stored LEA of 999 shows as Independent, and schoolnumber 9999 likewise.
            cmbLA.Text = IIf(myTable.Rows(0).Item("LEA") = 999, "Independent", myTable.Rows(0).Item("LEA"))
            cmbSchool.Text = IIf(myTable.Rows(0).Item("schoolnumber") = 9999, "Independent", myTable.Rows(0).Item("schoolnumber"))
            ' Each of txtSchool1 to txtSchool9 reads the column named in its Tag, and & "" turns a
            ' null into empty text.
            For i = 1 To 9
                gbSchool.Controls("txtSchool" & i).Text = myTable.Rows(0).Item(gbSchool.Controls("txtSchool" & i).Tag) & ""
            Next
            NCYears = myTable.Rows(0).Item("NCYears") & ""
            If NCYears > "" Then
                For i = 0 To lstYears.Items.Count - 1
                    ' Items are matched as slash-delimited tokens: "/7/8/" ticks 7 and 8 but not
                    ' 1.
                    If InStr(NCYears, "/" & lstYears.Items(i) & "/") > 0 Then lstYears.SetItemChecked(i, True)
                Next
                NCYears = Mid(NCYears, InStr(NCYears, "/") + 1)
            End If
        End If
        End If

        ' These loaders run on every activation, not just the first.
        FillTimetableDates()
        FillSubjectColours()
        FillHousesColours()
        FillWeeksColours()
        LoadDayPatterns()
        LoadDayGrid()
        LoadTerms()
        FillPreTests()
        LoadedFlag = True
    End Sub

    Private Sub frmSetupBasics_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

    End Sub

End Class
