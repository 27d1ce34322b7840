' Stand-in for ADODB.Command, ADODB.Parameter and ADODB.Parameters of Microsoft ADO over Jet.
' Execute runs CommandText, rewritten from Jet SQL (JetSql.vb), on the SQLite connection and
' returns the rows as a Recordset. Parameters fill the "?" placeholders in the order appended.
Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandType As CommandTypeEnum
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New Parameters

    Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adVarWChar,
                                    Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput,
                                    Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
        Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
    End Function

    Public Function Execute() As Recordset
        Dim tRst As New Recordset
        tRst.load(CommandText, ActiveConnection, Parameters)
        Return tRst
    End Function
End Class

Public Class Parameter
    Public Property Name As String
    Public Property Type As DataTypeEnum
    Public Property Direction As ParameterDirectionEnum
    Public Property Size As Integer
    Public Property Value As Object
End Class

Public Class Parameters
    Inherits List(Of Parameter)

    Public Sub Append(tParam As Parameter)
        Add(tParam)
    End Sub
End Class
