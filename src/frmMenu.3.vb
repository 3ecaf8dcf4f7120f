' Loading the form opens the school database, starts a background worker, reads school settings
' and the current Windows user's staff record, and builds the standard toolbar buttons before the
' form is shown. The form stays frozen until the menus are built, and any exception during loading
' shows its message and ends the program. The background worker merges three word lists into one
' shared sorted array and copies the button images into a shared image list. It reports progress
' along the way, and the status-bar progress bar follows that progress. The other handlers arrange
' or close MDI child windows, print, or end the program.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Data
Imports System.Data.OleDb
Imports System.Security
Partial Public Class frmMenu
   Inherits System.Windows.Forms.Form

   Public Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Database.FreezeControl(Me)
      Dim dbLoaded As Boolean
      Dim bookingValue As String
      Dim securityValue As String
      Dim logoStream As FileStream
      Dim logoImage As System.Drawing.Image
      Try
         ' Appending "" turns a Nothing licence name into an empty string, so the name is added in
         ' brackets only when it has text.
         Me.Text = "EvbeTo - Access Version" & IIf(Database.LicenceSchool & "" > "", " (" & Database.LicenceSchool & ")", "")
         dbLoaded = Database.LoadDatabase()
         ' The IsBusy check avoids starting the worker twice, which would throw; the worker then
         ' runs alongside the rest of this load.
         If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()
         If Not dbLoaded Then
            ' dbLoaded is always False at this point, so the message reads "Database Failed:
            ' False", and End stops the process at once.
            MsgBox("Database Failed: " & dbLoaded.ToString)
            End
         End If

         ' This picks diary entries whose warning window covers today: the entry date is today or
         ' later, and the entry date minus Warn days is on or before today. For example, an entry
         ' 10 days ahead with Warn 14 starts warning 4 days ago and is included; with Warn 5 it
         ' starts warning 5 days ahead and is excluded.
         DiaryEvents = Database.GetDatabaseTable("SELECT Entrydate AS LastDate,dateadd('d',-warn,Entrydate) as Firstdate, DiaryID, Info, Warn FROM         Diary WHERE     (Entrydate >= " & Database.ToSqLTextOLE(Now.Date, "Date") & ") and dateadd('d',-warn,Entrydate) <=" & Database.ToSqLTextOLE(Now.Date, "Date") & " order by entrydate ", Database.dcSchool)
         ' DiaryEventsCount keeps its previous value when the query returns Nothing or no rows.
         If DiaryEvents IsNot Nothing AndAlso DiaryEvents.Rows.Count > 0 Then
            DiaryEventsCount = DiaryEvents.Rows.Count
         End If

         If File.Exists(Application.StartupPath & "\pictures\letters\logo.png") Then
            ' The logo is copied into a new Bitmap before the stream closes. An Image read from a
            ' stream needs that stream for its whole life, and the copy lets the file be released.
            logoStream = New FileStream(Application.StartupPath & "\pictures\letters\logo.png", FileMode.Open)
            Try
               Using sourceImage As System.Drawing.Image = System.Drawing.Image.FromStream(logoStream)
                  logoImage = New System.Drawing.Bitmap(sourceImage)
               End Using
            Finally
               logoStream.Close()
            End Try
            Me.BackgroundImage = logoImage
            Me.BackgroundImageLayout = ImageLayout.Center
         End If

         calDate.Value = Now.Date
         tsButtons.Items.Clear()
         Database.DefineCellStyles()
         ' These are the highest day and lesson numbers over patterns that have lessons; when
         ' there are no rows, Val of the empty text gives 0.
         Database.Maxdays = CInt(Val(Database.LookUpInfo("SELECT max(Days.DAYID) as maxday FROM ( Days INNER JOIN LessonPattern ON Days.LessonPatternID = LessonPattern.LessonPatternID) INNER JOIN Lessons ON LessonPattern.LessonPatternID = Lessons.PatternID", 0, 0, Database.dcSchool) & ""))
         Database.Maxlessons = CInt(Val(Database.LookUpInfo("SELECT max(Lessons.Lesson)as maxlessons FROM (Days INNER JOIN LessonPattern ON Days.LessonPatternID = LessonPattern.LessonPatternID) INNER JOIN Lessons ON LessonPattern.LessonPatternID = Lessons.PatternID", 0, 0, Database.dcSchool) & ""))
         Database.dServerDate = GetNetRemoteTOD(CStr(Database.LookUpInfo("Select TimeServer from currentschool", 0, 0, Database.dcSchool) & ""), ControlChars.NullChar)
         Database.MailServer = CStr(Database.LookUpInfo("Select Mailserver from currentschool", 0, 0, Database.dcSchool) & "")
         ' Unlike their neighbours, these conversions have no & "" guard, so the fields must hold
         ' convertible values, or the catch below ends the program.
         Database.MailPort = CInt(Database.LookUpInfo("Select MailServerPortNumber from currentschool", 0, 0, Database.dcSchool))
         Database.MailAuthenticated = CBool(Database.LookUpInfo("Select MailServerAuthentication from currentschool", 0, 0, Database.dcSchool))
         Database.StaffFTE = CInt(Val(Database.LookUpInfo("Select staffFTE from currentschool", 0, 0, Database.dcSchool) & ""))
         firstmenu = True

         If Database.Licenced Then
            ' The staff code is looked up only when licensed. Doubling apostrophes keeps user and
            ' domain names such as O'Brien valid inside the SQL literals.
            Database.stffcode = CStr(Database.LookUpInfo("Select Stffcode from staff where [Login]='" & Replace(Environment.UserName, "'", "''") & "' AND [domain]='" & Replace(Environment.UserDomainName, "'", "''") & "'", 0, 0, Database.dcSchool))
         End If
         ' The login name is set whatever the licence state, and the staff lookups below match on
         ' it plus the domain.
         Database.stfflogincode = Environment.UserName

         securityValue = CStr(Database.LookUpInfo("Select Security from staff where [Login]='" & Replace(Database.stfflogincode, "'", "''") & "' AND [domain]='" & Replace(Environment.UserDomainName, "'", "''") & "'", 0, 0, Database.dcSchool) & "")
         ' A Security value such as "A/B" sets Privilege to -1 and adds "A" and "B" to
         ' PrivilegeList; an empty or null field sets -2.
         If securityValue > "" Then
            Privilege = -1
            PrivilegeList.AddRange(securityValue.Split("/"c))
            If PrivilegeList.Count = 0 Then Privilege = -2
         Else
            Privilege = -2
         End If

         bookingValue = CStr(Database.LookUpInfo("Select BookingOverride from staff where [Login]='" & Replace(Database.stfflogincode, "'", "''") & "' AND [domain]='" & Replace(Environment.UserDomainName, "'", "''") & "'", 0, 0, Database.dcSchool) & "")
         ' An empty or null field means no booking override. Any other text must be something
         ' CBool accepts, or the catch below ends the program.
         If bookingValue > "" Then
            BookingOveride = CBool(bookingValue)
         Else
            BookingOveride = False
         End If

         Database.MaxBookingDays = CInt(Database.LookUpInfo("Select bookingperiod from currentschool", 0, 0, Database.dcSchool))
         Database.PastoralRoot = CStr(Database.LookUpInfo("Select PastoralRoot from currentschool", 0, 0, Database.dcSchool) & "")
         tsID.Text = Database.stffcode & " (EvbeTo) is logged in."
         stafftype = CStr(Database.LookUpInfo("Select Type from staff where [Login]='" & Replace(Database.stfflogincode, "'", "''") & "' AND [domain]='" & Replace(Environment.UserDomainName, "'", "''") & "'", 0, 0, Database.dcSchool) & "")

         gbStandard.Controls.Clear()
         ' Type "P", or a blank type when no staff row matches, gets only the four basic buttons.
         ' Every other type also gets Print, Word and Excel export buttons. Both branches then
         ' call SetupMenus.
         Select Case stafftype
            Case "P", ""
               Database.AddStandardChildWindow(80, "", "Splash Screen")
               Database.AddStandardChildWindow(3, "", "Exit")
               Database.AddStandardChildWindow(4, "", "Close all Windows")
               Database.AddStandardChildWindow(5, "", "Close this Window")
               SetupMenus()
            Case Else
               Database.AddStandardChildWindow(80, "", "Splash Screen")
               Database.AddStandardChildWindow(3, "", "Exit")
               Database.AddStandardChildWindow(4, "", "Close all Windows")
               Database.AddStandardChildWindow(5, "", "Close this Window")
               Database.AddStandardChildWindow(8, "Print", "Print")
               Database.AddStandardChildWindow(7, "... to &Word", "Export to Word")
               Database.AddStandardChildWindow(6, "... to &Excel", "Export to Excel")
               SetupMenus()
         End Select

         ' The message timer starts only after settings and menus exist; the splash then closes
         ' and the form is unfrozen and shown.
         tmrMessages.Enabled = True
         frmSplash.Close()
         Database.UnFreezeControl(Me)
         Me.Show()
         Me.BringToFront()
      Catch ex As Exception
         MsgBox(ex.Message)
         End
      End Try
   End Sub
   Private Sub SeeTodaysDetentionListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      frmPrefects.MdiParent = Me
      frmPrefects.Show()
   End Sub
   Private Sub mnuWindowCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Me.LayoutMdi(MdiLayout.Cascade)
   End Sub
   Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Me.LayoutMdi(MdiLayout.ArrangeIcons)
   End Sub
   Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' MdiChildren returns an array, so closing children inside the loop does not disturb the
      ' iteration.
      For Each ChildForm As Form In Me.MdiChildren
         ChildForm.Close()
      Next
   End Sub
   Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Me.LayoutMdi(MdiLayout.TileHorizontal)
   End Sub
   Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Me.LayoutMdi(MdiLayout.TileVertical)
   End Sub
   ''' <summary>
   ''' Children are placed left to right at their own sizes and wrap to a new row when one would
   ''' pass the form's right edge. With a form width of 1000 and children 400 wide, the first two
   ''' sit at 0 and 400. The third starts at 800, but 800+400 &gt; 1000, so it moves down one child
   ''' height to left 0. Placing stops once the top passes the form height, and any remaining
   ''' children keep their positions.
   ''' </summary>
   Private Sub ArrangeToolStripMenuItem_Click(sender As Object, e As EventArgs)
      Dim ChildLeft As Integer
      Dim childtop As Integer

      For Each MdiChild As Form In MdiChildren
         MdiChild.Top = childtop
         MdiChild.Left = ChildLeft

         If ChildLeft + MdiChild.Width > Width Then
            ChildLeft = 0
            childtop = childtop + MdiChild.Height


            MdiChild.Top = childtop
            MdiChild.Left = ChildLeft
         End If

         ChildLeft = ChildLeft + MdiChild.Width

         If childtop > Height Then Exit Sub
      Next
   End Sub
   Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
      Try
         ' Each file is split on CRLF. Any read failure jumps to the empty catch, which skips the
         ' merge and the 85% report.
         Dim strDict1() As String = Split(My.Computer.FileSystem.ReadAllText("dictionary.txt"), vbCrLf)
         BackgroundWorker1.ReportProgress(25)
         Dim strDict2() As String = Split(My.Computer.FileSystem.ReadAllText("dictionary2.txt"), vbCrLf)
         BackgroundWorker1.ReportProgress(50)
         Dim strDict3() As String = Split(My.Computer.FileSystem.ReadAllText("dictionary3.txt"), vbCrLf)
         BackgroundWorker1.ReportProgress(75)


         ' Index 0 stays Nothing and the words start at index 1. Each ReDim Preserve grows the
         ' array just enough for the next copy: with 3 words and then 2, the array covers 0–3, the
         ' first file fills 1–3, then the array grows to 0–5 and the second file fills 4–5.
         ReDim Preserve strDictArray(strDict1.Length)
         strDict1.CopyTo(strDictArray, 1)
         ReDim Preserve strDictArray(strDict1.Length + strDict2.Length)
         strDict2.CopyTo(strDictArray, strDict1.Length + 1)
         ReDim Preserve strDictArray(strDict1.Length + strDict2.Length + strDict3.Length)
         strDict3.CopyTo(strDictArray, strDict1.Length + strDict2.Length + 1)
         BackgroundWorker1.ReportProgress(85)
      Catch ex As System.Exception

      End Try

      ' The default comparer sorts Nothing entries, including index 0, to the front.
      Array.Sort(Of String)(strDictArray)
      BackgroundWorker1.ReportProgress(100)
      ' The size and colour depth are set before any image is added, so each added button image is
      ' scaled to 32 by 32.
      Database.imlSmall.ImageSize = New System.Drawing.Size(32, 32)
      Database.imlSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
      For Each im As System.Drawing.Image In imlButtons.Images
         Database.imlSmall.Images.Add(im)
      Next
   End Sub
   Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
      Try
         ' Errors while updating the progress bar are ignored; the bar is hidden once 100 is
         ' reported.
         tsProgress.Value = Int(e.ProgressPercentage)
         If e.ProgressPercentage = 100 Then tsProgress.Visible = False
      Catch ex As Exception

      End Try
   End Sub
   Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
      ' The bar is reset to 0 after the worker finishes, even when an earlier 100 report has
      ' already hidden it.
      tsProgress.Value = 0
   End Sub
   Private Sub butStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      End
   End Sub
   Public Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' Only the active child closes, and nothing happens when no children are open.
      If Me.MdiChildren.Length > 0 Then Me.ActiveMdiChild.Close()
   End Sub
   Private Sub butPrint_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Printing.GeneratePrintout()
   End Sub
   Public Sub butCloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' This shares the close-all logic with the Window menu item.
      CloseAllToolStripMenuItem_Click(sender, e)
   End Sub
End Class
