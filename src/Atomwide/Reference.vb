' Defines the XML data shapes and the SOAP client for an upload web service. A caller fills either
' a USOExport (students, future students, staff, future staff, contacts and student–contact links)
' or an Attendance (a date plus per-student morning and afternoon marks). Separately,
' USOAutoUpdateAPISoapClient.UploadData sends an UploadDataRequest and returns an UploadResult
' holding an overall success flag and timestamped log messages. XmlSerializer maps these classes
' to XML: the Order attributes fix element order, and XmlInclude on the abstract bases lets a
' base-typed member carry a subclass. Every property setter stores its value and then raises
' PropertyChanged, so any of these objects can be bound or watched for edits.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Atomwide

    ''' <summary>
    ''' Abstract root for the two upload payloads; it holds no data and only supplies the
    ''' PropertyChanged event and its raiser to USOExport and Attendance. The XmlInclude entries let
    ''' XmlSerializer handle both when a member is declared as Upload. It then writes the concrete
    ''' class as an xsi:type attribute, for example xsi:type="Attendance", and reads it back into
    ''' that class. A new upload subclass must be listed here too, or serializing it through an
    ''' Upload-typed member fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Attendance)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(USOExport))>  _
    Public MustInherit Class Upload
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' VB exposes this event's delegate as the hidden field PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly instead of using RaiseEvent.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Called by every setter in USOExport and Attendance after the new value is stored. It
        ''' fires whether or not the value actually changed, because no setter compares the old
        ''' value with the new one.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local first, so a handler detached on another thread
            ' between the Nothing test and the call cannot leave a null delegate to invoke.
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the field is Nothing, and no event arguments are built, as on a
            ' freshly deserialized object nobody has attached to.
            If (Not (propertyChanged) Is Nothing) Then
                ' The name comes from a string literal in each setter; renaming a property without
                ' updating that literal makes listeners receive a name that no longer exists.
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' One entry in an UploadResult log: a Levels value, the time it occurred and the text. Order 0
    ''' to 2 puts the elements in the sequence Level, Occurred, Message. Once one member carries an
    ''' Order, XmlSerializer requires it on every serialized member, so a new property here needs
    ''' Order:=3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class LogMessage
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' XmlSerializer writes an enum as its member name, not its number, so renaming a member of
        ''' Levels changes the XML that is read or written.
        ''' </summary>
        Private levelField As Levels

        ''' <summary>
        ''' Date is a value type and is always serialized; left unset it is Date.MinValue and goes
        ''' out as 0001-01-01T00:00:00.
        ''' </summary>
        Private occurredField As Date

        Private messageField As String

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Level() As Levels
            Get
                Return Me.levelField
            End Get
            Set
                ' Every setter in this file follows the same two steps, store then notify, so a
                ' handler that reads the property back sees the new value.
                Me.levelField = value
                Me.RaisePropertyChanged("Level")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Occurred() As Date
            Get
                Return Me.occurredField
            End Get
            Set
                Me.occurredField = value
                Me.RaisePropertyChanged("Occurred")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("Message")
            End Set
        End Property

        ''' <summary>
        ''' Same local-copy raiser as in Upload; LogMessage, UploadResult, StudentContactLink,
        ''' BasePerson and AttendanceRecord derive straight from Object, so each carries its own
        ''' copy.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Reply type of UploadData: OverallSuccess plus the LogMessage array. OverallSuccess is a
    ''' plain Boolean with no companion flag, so a reply without that element leaves it False, the
    ''' same value an explicit failure gives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class UploadResult
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private overallSuccessField As Boolean

        ''' <summary>
        ''' Stays Nothing when the reply has no Logs element and becomes a zero-length array when
        ''' the element is present but empty, so readers need to handle both.
        ''' </summary>
        Private logsField() As LogMessage

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OverallSuccess() As Boolean
            Get
                Return Me.overallSuccessField
            End Get
            Set
                Me.overallSuccessField = value
                Me.RaisePropertyChanged("OverallSuccess")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property Logs() As LogMessage()
            Get
                Return Me.logsField
            End Get
            Set
                ' Only replacing the whole array raises PropertyChanged; the getter hands out the
                ' same array, and writing into one of its items raises nothing.
                Me.logsField = value
                Me.RaisePropertyChanged("Logs")
            End Set
        End Property

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Joins one student to one contact by two ID strings, with a responsibility flag, a priority
    ''' number, a court-order flag and a Relationships value. Nothing in this class checks that the
    ''' IDs match a Student or Contact in the same USOExport. A student with two contacts needs two
    ''' links, for example StudentID "S1" with ContactID "C1" and again with ContactID "C2".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class StudentContactLink
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private studentIDField As String

        Private contactIDField As String

        ''' <summary>
        ''' A Boolean with no Specified companion is always written, so an unset flag goes out as
        ''' false rather than being left out.
        ''' </summary>
        Private responsibilityField As Boolean

        ''' <summary>
        ''' UInteger, so a negative priority cannot be stored; it maps to xs:unsignedInt, and when
        ''' unset it is 0 and still written like any other value.
        ''' </summary>
        Private priorityField As UInteger

        Private courtOrderField As Boolean

        ''' <summary>
        ''' Written by member name; an unset field holds the enum's zero value and is sent as that
        ''' member.
        ''' </summary>
        Private relationField As Relationships

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property StudentID() As String
            Get
                Return Me.studentIDField
            End Get
            Set
                Me.studentIDField = value
                Me.RaisePropertyChanged("StudentID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ContactID() As String
            Get
                Return Me.contactIDField
            End Get
            Set
                Me.contactIDField = value
                Me.RaisePropertyChanged("ContactID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Responsibility() As Boolean
            Get
                Return Me.responsibilityField
            End Get
            Set
                Me.responsibilityField = value
                Me.RaisePropertyChanged("Responsibility")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Priority() As UInteger
            Get
                Return Me.priorityField
            End Get
            Set
                Me.priorityField = value
                Me.RaisePropertyChanged("Priority")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property CourtOrder() As Boolean
            Get
                Return Me.courtOrderField
            End Get
            Set
                Me.courtOrderField = value
                Me.RaisePropertyChanged("CourtOrder")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Relation() As Relationships
            Get
                Return Me.relationField
            End Get
            Set
                Me.relationField = value
                Me.RaisePropertyChanged("Relation")
            End Set
        End Property

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Common identity fields for every person type: ID, title, legal first and last names, middle
    ''' name and gender. XmlInclude lists Staff, Contact, Student and Person, so a member declared
    ''' as BasePerson can carry any of them through xsi:type. XmlSerializer writes these six
    ''' elements first and then each subclass's own, with every level numbering its Order from 0.
    ''' For a Student the sequence is ID, Title, LegalFirst, LegalLast, MiddleName, Gender, then
    ''' PrefFirst, PrefLast, DOB, then UPN through House, 17 elements in all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Staff)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Contact)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Student)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Person))>  _
    Public MustInherit Class BasePerson
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Free-form string; this class checks neither its format nor whether it is unique.
        ''' </summary>
        Private idField As String

        Private titleField As String

        Private legalFirstField As String

        Private legalLastField As String

        Private middleNameField As String

        ''' <summary>
        ''' Genders is an enum value type, so it is always written and holds the enum's zero value
        ''' until set.
        ''' </summary>
        Private genderField As Genders

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LegalFirst() As String
            Get
                Return Me.legalFirstField
            End Get
            Set
                Me.legalFirstField = value
                Me.RaisePropertyChanged("LegalFirst")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LegalLast() As String
            Get
                Return Me.legalLastField
            End Get
            Set
                Me.legalLastField = value
                Me.RaisePropertyChanged("LegalLast")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property MiddleName() As String
            Get
                Return Me.middleNameField
            End Get
            Set
                Me.middleNameField = value
                Me.RaisePropertyChanged("MiddleName")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Gender() As Genders
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = value
                Me.RaisePropertyChanged("Gender")
            End Set
        End Property

        ''' <summary>
        ''' Protected so that Contact, Person, Staff and Student, which declare no event or raiser
        ''' of their own, notify through this one; listeners on any person object attach to
        ''' BasePerson's PropertyChanged.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' A contact person: the BasePerson fields plus mobile, home email, a translator flag and a
    ''' home language. It derives straight from BasePerson, so it has no preferred names or date of
    ''' birth. Its four elements follow the six base ones, with Order restarting at 0 for Mobile.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class Contact
        Inherits BasePerson

        ''' <summary>
        ''' Contact, Staff and Student each declare their own HomeEmail, and Contact and Staff their
        ''' own Mobile, rather than sharing a base field, so a change to one class does not carry
        ''' over to the others.
        ''' </summary>
        Private mobileField As String

        Private homeEmailField As String

        ''' <summary>
        ''' Always written, and false when never set.
        ''' </summary>
        Private needsTranslatorField As Boolean

        Private homeLanguageField As ContactLanguages

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Mobile() As String
            Get
                Return Me.mobileField
            End Get
            Set
                Me.mobileField = value
                ' Calls the raiser inherited from BasePerson, so the event listeners see is
                ' BasePerson's.
                Me.RaisePropertyChanged("Mobile")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property HomeEmail() As String
            Get
                Return Me.homeEmailField
            End Get
            Set
                Me.homeEmailField = value
                Me.RaisePropertyChanged("HomeEmail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property NeedsTranslator() As Boolean
            Get
                Return Me.needsTranslatorField
            End Get
            Set
                Me.needsTranslatorField = value
                Me.RaisePropertyChanged("NeedsTranslator")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property HomeLanguage() As ContactLanguages
            Get
                Return Me.homeLanguageField
            End Get
            Set
                Me.homeLanguageField = value
                Me.RaisePropertyChanged("HomeLanguage")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Abstract middle layer that adds preferred names and a date of birth; Student and Staff build
    ''' on it, and Contact does not. Its XmlInclude for Student and Staff lets a member declared as
    ''' Person carry either one through xsi:type. Its three elements come after BasePerson's six and
    ''' before the subclass's own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Student)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Staff))>  _
    Public MustInherit Class Person
        Inherits BasePerson

        Private prefFirstField As String

        Private prefLastField As String

        ''' <summary>
        ''' Nullable, so an unknown birth date can be held. With IsNullable on the element, Nothing
        ''' is written as an empty element marked xsi:nil="true" instead of being left out, and such
        ''' an element reads back as Nothing.
        ''' </summary>
        Private dOBField As System.Nullable(Of Date)

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PrefFirst() As String
            Get
                Return Me.prefFirstField
            End Get
            Set
                Me.prefFirstField = value
                Me.RaisePropertyChanged("PrefFirst")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PrefLast() As String
            Get
                Return Me.prefLastField
            End Get
            Set
                Me.prefLastField = value
                Me.RaisePropertyChanged("PrefLast")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=2)>  _
        Public Property DOB() As System.Nullable(Of Date)
            Get
                Return Me.dOBField
            End Get
            Set
                Me.dOBField = value
                Me.RaisePropertyChanged("DOB")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A staff member: the Person fields plus teacher number, mobile, home and work email, and a
    ''' PostCategories value. USOExport holds Staff in two arrays, StaffMembers and
    ''' FutureStaffMembers, and uses the same class for both, so the array an entry sits in is the
    ''' only thing here that tells them apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class Staff
        Inherits Person

        ''' <summary>
        ''' Kept as a string, so leading zeros survive and no numeric format is enforced.
        ''' </summary>
        Private teacherNumberField As String

        Private mobileField As String

        Private homeEmailField As String

        Private workEmailField As String

        ''' <summary>
        ''' Written by member name; when unset it holds the enum's zero value and is still sent.
        ''' </summary>
        Private postCategoryField As PostCategories

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TeacherNumber() As String
            Get
                Return Me.teacherNumberField
            End Get
            Set
                Me.teacherNumberField = value
                Me.RaisePropertyChanged("TeacherNumber")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Mobile() As String
            Get
                Return Me.mobileField
            End Get
            Set
                Me.mobileField = value
                Me.RaisePropertyChanged("Mobile")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property HomeEmail() As String
            Get
                Return Me.homeEmailField
            End Get
            Set
                Me.homeEmailField = value
                Me.RaisePropertyChanged("HomeEmail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property WorkEmail() As String
            Get
                Return Me.workEmailField
            End Get
            Set
                Me.workEmailField = value
                Me.RaisePropertyChanged("WorkEmail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PostCategory() As PostCategories
            Get
                Return Me.postCategoryField
            End Get
            Set
                Me.postCategoryField = value
                Me.RaisePropertyChanged("PostCategory")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A student record: the Person fields plus UPN, NC year, registration group, enrolment and
    ''' roll status, admission number, home email and house. As with Staff, USOExport keeps Students
    ''' and FutureStudents as separate arrays of this same class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class Student
        Inherits Person

        Private uPNField As String

        ''' <summary>
        ''' Plain Integer with no range check: it accepts 0 or negative values and is always
        ''' written, as 0 when never set.
        ''' </summary>
        Private nCYearField As Integer

        Private regGroupField As String

        ''' <summary>
        ''' EnrolStatus and RollStatus are enums, each written by member name and sent even when
        ''' unset.
        ''' </summary>
        Private enrolField As EnrolStatus

        Private rollField As RollStatus

        ''' <summary>
        ''' A string, unlike NCYear, so values with letters or leading zeros pass through unchanged.
        ''' </summary>
        Private admissionNoField As String

        Private homeEmailField As String

        Private houseField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UPN() As String
            Get
                Return Me.uPNField
            End Get
            Set
                Me.uPNField = value
                Me.RaisePropertyChanged("UPN")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property NCYear() As Integer
            Get
                Return Me.nCYearField
            End Get
            Set
                Me.nCYearField = value
                Me.RaisePropertyChanged("NCYear")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RegGroup() As String
            Get
                Return Me.regGroupField
            End Get
            Set
                Me.regGroupField = value
                Me.RaisePropertyChanged("RegGroup")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Enrol() As EnrolStatus
            Get
                Return Me.enrolField
            End Get
            Set
                Me.enrolField = value
                Me.RaisePropertyChanged("Enrol")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Roll() As RollStatus
            Get
                Return Me.rollField
            End Get
            Set
                Me.rollField = value
                Me.RaisePropertyChanged("Roll")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property AdmissionNo() As String
            Get
                Return Me.admissionNoField
            End Get
            Set
                Me.admissionNoField = value
                Me.RaisePropertyChanged("AdmissionNo")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property HomeEmail() As String
            Get
                Return Me.homeEmailField
            End Get
            Set
                Me.homeEmailField = value
                Me.RaisePropertyChanged("HomeEmail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property House() As String
            Get
                Return Me.houseField
            End Get
            Set
                Me.houseField = value
                Me.RaisePropertyChanged("House")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One student's marks for the day: the student ID and separate morning and afternoon marks.
    ''' The marks are free strings with no set of allowed codes enforced here, and a mark left as
    ''' Nothing is left out of the XML instead of being sent empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class AttendanceRecord
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private studentIDField As String

        Private aMMarkField As String

        Private pMMarkField As String

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property StudentID() As String
            Get
                Return Me.studentIDField
            End Get
            Set
                Me.studentIDField = value
                Me.RaisePropertyChanged("StudentID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AMMark() As String
            Get
                Return Me.aMMarkField
            End Get
            Set
                Me.aMMarkField = value
                Me.RaisePropertyChanged("AMMark")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PMMark() As String
            Get
                Return Me.pMMarkField
            End Get
            Set
                Me.pMMarkField = value
                Me.RaisePropertyChanged("PMMark")
            End Set
        End Property

        ''' <summary>
        ''' Same local-copy pattern as Upload.RaisePropertyChanged; this class derives from Object,
        ''' so it needs its own.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Full roster upload, a subclass of Upload: current and future students, current and future
    ''' staff, contacts, and the links between students and contacts. Each array becomes a wrapper
    ''' element named after its property, with one child per item, in the Order 0 to 5 given here.
    ''' Arrays are set whole, and editing items after assigning an array raises no PropertyChanged
    ''' on the export.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class USOExport
        Inherits Upload

        ''' <summary>
        ''' An array left Nothing is left out of the XML, while a zero-length array produces an
        ''' empty wrapper element, so the sender decides which of the two goes out.
        ''' </summary>
        Private studentsField() As Student

        Private futureStudentsField() As Student

        Private staffMembersField() As Staff

        Private futureStaffMembersField() As Staff

        Private contactsField() As Contact

        ''' <summary>
        ''' Links name students and contacts only by ID string; the serializer does not tie them to
        ''' entries in the arrays above.
        ''' </summary>
        Private studentContactLinksField() As StudentContactLink

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property Students() As Student()
            Get
                Return Me.studentsField
            End Get
            Set
                Me.studentsField = value
                Me.RaisePropertyChanged("Students")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property FutureStudents() As Student()
            Get
                Return Me.futureStudentsField
            End Get
            Set
                Me.futureStudentsField = value
                Me.RaisePropertyChanged("FutureStudents")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property StaffMembers() As Staff()
            Get
                Return Me.staffMembersField
            End Get
            Set
                Me.staffMembersField = value
                Me.RaisePropertyChanged("StaffMembers")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3)>  _
        Public Property FutureStaffMembers() As Staff()
            Get
                Return Me.futureStaffMembersField
            End Get
            Set
                Me.futureStaffMembersField = value
                Me.RaisePropertyChanged("FutureStaffMembers")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property Contacts() As Contact()
            Get
                Return Me.contactsField
            End Get
            Set
                Me.contactsField = value
                Me.RaisePropertyChanged("Contacts")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property StudentContactLinks() As StudentContactLink()
            Get
                Return Me.studentContactLinksField
            End Get
            Set
                Me.studentContactLinksField = value
                Me.RaisePropertyChanged("StudentContactLinks")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Daily attendance upload, the other subclass of Upload: one date and the AttendanceRecord
    ''' marks for it. AttendanceDate is a value type, so it is always sent, and it is 0001-01-01 if
    ''' never set. Its time part and Kind are written as well, so a value taken from Date.Now
    ''' carries the current time, not midnight.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class Attendance
        Inherits Upload

        Private attendanceDateField As Date

        ''' <summary>
        ''' Nothing here stops two records from sharing a StudentID; the array is sent exactly as
        ''' built.
        ''' </summary>
        Private marksField() As AttendanceRecord

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AttendanceDate() As Date
            Get
                Return Me.attendanceDateField
            End Get
            Set
                Me.attendanceDateField = value
                Me.RaisePropertyChanged("AttendanceDate")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property Marks() As AttendanceRecord()
            Get
                Return Me.marksField
            End Get
            Set
                ' Arrays are reference types, so this stores the caller's array itself, and later
                ' edits to its records change what gets sent.
                Me.marksField = value
                Me.RaisePropertyChanged("Marks")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' WCF client proxy: ClientBase builds a channel for the USOAutoUpdateAPISoap contract, and
    ''' this class forwards UploadData to it. ClientBase owns the connection state, so an instance
    ''' should be closed after use, or aborted after a failed call. A faulted channel rejects every
    ''' later call with CommunicationObjectFaultedException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class USOAutoUpdateAPISoapClient
        Inherits System.ServiceModel.ClientBase(Of EvbeTo.Atomwide.USOAutoUpdateAPISoap)
        Implements EvbeTo.Atomwide.USOAutoUpdateAPISoap

        ''' <summary>
        ''' Takes binding and address from the endpoint in the application config for this contract;
        ''' ClientBase throws if the config has none, or has more than one and no name picks between
        ''' them.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Uses the config endpoint whose name equals endpointConfigurationName.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Keeps the named endpoint's binding but replaces its address with remoteAddress, which
        ''' must parse as an absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Needs no configuration at all; binding and address come entirely from the caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Synchronous call: if the client is not yet open, the first call opens it. The request
        ''' then goes out as a SOAP message, and the reply is deserialized into UploadResult.
        ''' Transport failures and SOAP faults surface as exceptions from this call, not through
        ''' OverallSuccess.
        ''' </summary>
        Public Function UploadData(ByVal request As UploadDataRequest) As UploadResult Implements USOAutoUpdateAPISoap.UploadData
            ' Channel is the proxy ClientBase created for the contract, and invoking UploadData on
            ' it is what sends the message.
            Return MyBase.Channel.UploadData(request)
        End Function
    End Class

End Namespace
