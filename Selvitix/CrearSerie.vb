''' <summary>
''' Plain data holders with auto-properties and no behavior: RootObject wraps a list of Result
''' entries alongside information, success and hasErrors, while TemplateData and SerieData carry
''' standalone field sets.
''' </summary>
Public Class Result
    Property strongId As String
    Property name As String
    Property calculatedByCompany As Boolean
    Property useSystemReferenceAsKey As Boolean
    Property lastControlNumberUsed As Integer
End Class

Public Class RootObject
    Property result As List(Of Result)
    Property information As List(Of Object)
    Property success As List(Of Object)
    Property hasErrors As Boolean
End Class


''' <summary>
''' Same shape as RootObject except that result is a single String and information is a list of
''' strings.
''' </summary>
Public Class RootObjectx
    Property result As String
    Property information As List(Of String)
    Property success As List(Of Object)
    Property hasErrors As Boolean
End Class

Public Class TemplateData
    Property Name As String
    Property Description As String
    Property IsThird As Boolean
    Property Created As String
End Class


Public Class SerieData
    Public Property Name As String
    Public Property TemplateId As Integer
    Public Property StrongId As String
    Public Property LastControlNumberUsed As Integer
    Public Property CalculatedByCompany As Boolean
    Public Property ControlNumberAssignmentType As Integer
End Class
