' Defines a DataGridView cell that inherits the combo box cell and implements
' IDataGridViewEditingCell itself, with no hosted editing control. Its editing state lives in two
' private flags that the grid reads and writes through the interface members.
Imports System.Windows.Forms
Module CustomElements


    ''' <summary> http://www.vbforums.com/showthread.php?t=453180&highlight=datagridview+radiobuttoncolumn
    ''' 
    Public Class DataGridViewRadioButtonCell
       
        Inherits DataGridViewComboBoxCell
        Implements IDataGridViewEditingCell
        ''' <summary>
        ''' This flag backs EditingCellFormattedValue; intValChanged backs EditingCellValueChanged.
        ''' </summary>
        Dim intVal As Boolean
        Dim intValChanged As Boolean
        ''' <summary>
        ''' Backs maxDisplayedItems and stays 0 until that property is set.
        ''' </summary>
        Dim intmaxDisplayedItems As Int32
        Public Function GetEditingCellFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingCell.GetEditingCellFormattedValue
            ' Returns an empty string for every context, whatever intVal holds.
            Return ""
        End Function

        Public Sub PrepareEditingCellForEdit(ByVal selectAll As Boolean) Implements System.Windows.Forms.IDataGridViewEditingCell.PrepareEditingCellForEdit
            ' no need to do anything
        End Sub

        Public Property EditingCellFormattedValue() As Object Implements System.Windows.Forms.IDataGridViewEditingCell.EditingCellFormattedValue
            Get
                ' Returns the Boolean boxed as Object, so callers get True or False.
                Return intVal
            End Get
            Set(ByVal Value As Object)
                ' CBool maps Nothing to False and "1" to True. An unconvertible value such as
                ' "abc" throws InvalidCastException.
                intVal = CBool(Value)
            End Set
        End Property

        Public Property maxDisplayedItems() As Integer

            Get

                Return intmaxDisplayedItems

            End Get

            Set(value As Integer)

                intmaxDisplayedItems = value

            End Set

        End Property

        Public Property EditingCellValueChanged() As Boolean Implements System.Windows.Forms.IDataGridViewEditingCell.EditingCellValueChanged
            Get
                Return intValChanged
            End Get
            Set(ByVal Value As Boolean)
                ' Stored as given, and nothing else in this class changes it.
                intValChanged = Value
            End Set
        End Property
    End Class

End Module
