''' <summary>
''' Defines plain response containers with no behavior, most sharing codigo and mensaje. Respuesta
''' carries a list of Numeracion records, ResponseDataTfHka nests a ResultDataTfHka, and
''' ResponseDataDescarga carries archivo.
''' </summary>
Public Class Respuesta
    Public Property codigo As String
    Public Property mensaje As String
    ''' <summary>
    ''' Auto-properties start as Nothing, so check this list before iterating if it may never have
    ''' been assigned.
    ''' </summary>
    Public Property numeraciones As List(Of Numeracion)
    Public Property validaciones As List(Of String)
End Class

Public Class ResponseDataTfHka
    Public Property codigo As String
    Public Property mensaje As String
    Public Property validaciones As List(Of String)
    ''' <summary>
    ''' Nothing unless set, so check it before reading its fields.
    ''' </summary>
    Public Property resultado As ResultDataTfHka
End Class

Public Class ResultDataTfHka
    Public Property imprentaDigital As String
    Public Property autorizado As String
    Public Property serie As String
    Public Property tipoDocumento As String
    Public Property numeroDocumento As String
    Public Property numeroControl As String
    Public Property fechaAsignacion As String
    Public Property horaAsignacion As String
    Public Property fechaAsignacionNumeroControl As String
    Public Property horaAsignacionNumeroControl As String
    ''' <summary>
    ''' Dates, times and ranges stay raw strings; no format is enforced here.
    ''' </summary>
    Public Property rangoAsignado As String
    Public Property transaccionId As String
    Public Property urlConsulta As String
End Class


Public Class ResponseDataDescarga
    Public Property codigo As String
    Public Property mensaje As String
    Public Property archivo As String
End Class
