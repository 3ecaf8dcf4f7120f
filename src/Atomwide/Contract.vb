Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace Atomwide

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Enum Levels

        '''<remarks/>
        Info

        '''<remarks/>
        Warning

        '''<remarks/>
        [Error]
    End Enum

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Enum Relationships

        '''<remarks/>
        Mother

        '''<remarks/>
        Father

        '''<remarks/>
        Carer

        '''<remarks/>
        Guardian

        '''<remarks/>
        Grandparent

        '''<remarks/>
        Other
    End Enum

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Enum Genders

        '''<remarks/>
        Unknown

        '''<remarks/>
        Male

        '''<remarks/>
        Female
    End Enum

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Enum ContactLanguages

        '''<remarks/>
        English

        '''<remarks/>
        Welsh

        '''<remarks/>
        Other
    End Enum

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Enum PostCategories

        '''<remarks/>
        Teacher

        '''<remarks/>
        TeachingAssistant

        '''<remarks/>
        Support

        '''<remarks/>
        Other
    End Enum

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Enum EnrolStatus

        '''<remarks/>
        Current

        '''<remarks/>
        DualMain

        '''<remarks/>
        DualSubsidiary

        '''<remarks/>
        Guest
    End Enum

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Enum RollStatus

        '''<remarks/>
        OnRoll

        '''<remarks/>
        Future

        '''<remarks/>
        Left
    End Enum

    ''' <summary>
    ''' The request of UploadData: the Upload payload, an Attendance or a USOExport, sent with
    ''' its xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1038.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://usoau.atomwide.com/usoau/")>  _
    Public Class UploadDataRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing field for Upload. In this class only the Upload setter writes it, so every
        ''' change made through the class is announced.
        ''' </summary>
        Private uploadField As Upload

        ''' <summary>
        ''' Visual Basic backs this event with a hidden delegate field named PropertyChangedEvent,
        ''' which RaisePropertyChanged reads to reach the subscribers.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Upload() As Upload
            Get
                ' Returns the stored payload, which is Nothing until the setter has run.
                Return Me.uploadField
            End Get
            Set
                ' The value is stored before the event is raised, so a handler that reads Upload
                ' in response already sees the new payload.
                Me.uploadField = value
                ' Raised on every assignment, even when the same payload is assigned again;
                ' listeners cannot assume the value differs.
                Me.RaisePropertyChanged("Upload")
            End Set
        End Property

        ''' <summary>
        ''' Protected so a derived class can announce its own properties; propertyName must match
        ''' the property's name for binding code to pick the change up.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate to a local first, so that a handler removed between the test and
            ' the call cannot leave a Nothing to be invoked.
            Dim propertyChanged As PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and the call is skipped, so setting
            ' Upload on an unobserved request costs nothing beyond the store.
            If (Not (propertyChanged) Is Nothing) Then
                ' Invokes each attached handler in turn, with this request as sender and the
                ' property's name in the arguments.
                propertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' The service's SOAP contract; the client's configuration names it Atomwide.USOAutoUpdateAPISoap.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="https://usoau.atomwide.com/usoau/", ConfigurationName:="Atomwide.USOAutoUpdateAPISoap")>  _
    Public Interface USOAutoUpdateAPISoap

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="https://usoau.atomwide.com/usoau/UploadData", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function UploadData(ByVal request As UploadDataRequest) As UploadResult
    End Interface

End Namespace
