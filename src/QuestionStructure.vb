''' <summary>
''' One question for dlgChange.CreateSections. Type: T text, P password, O option index, B tick,
''' L a choice from OptionList, D a date, F a file path.
''' </summary>
Public Structure QuestionStructure
    Public InitialValue As Object
    Public FinalValue As Object
    Public QuestionLabel As String
    Public Type As Char
    Public OptionList As List(Of String)
End Structure
