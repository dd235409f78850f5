' Stands in for WMI (System.Management) where Windows is missing. It answers the queries that
' frmSentinel sends from an XML machine description whose path is in the environment variable
' WMI_DATA: one element per WMI object, named after its class, its properties as attributes; an
' association is nesting (a disk drive holds its partitions, a partition its logical disks).

Public Class SelectQuery

    Public Sub New(ByVal className As String)
        QueryString = "SELECT * FROM " & className
    End Sub

    Public ReadOnly Property QueryString As String

End Class

Public Class ManagementObjectSearcher
    Implements IDisposable

    ' SELECT * FROM <class> [WHERE <property>='<value>'], or
    ' ASSOCIATORS OF {<class>.<property>='<value>'} WHERE AssocClass = <assoc>.
    Private Shared ReadOnly rxConsulta As New Regex("^(?:SELECT \* FROM (?<clase>\w+)(?: WHERE (?<propiedad>\w+) *= *'(?<valor>[^']*)')?" &
        "|(?<asociados>ASSOCIATORS OF) \{(?<clase>\w+)\.(?<propiedad>\w+)='(?<valor>[^']*)'\} WHERE AssocClass *= *\w+)$", RegexOptions.IgnoreCase)

    Private ReadOnly sConsulta As String

    Public Sub New(ByVal queryString As String)
        sConsulta = queryString
    End Sub

    Public Sub New(ByVal query As SelectQuery)
        Me.New(query.QueryString)
    End Sub

    Public Function [Get]() As ManagementObjectCollection
        Dim oConsulta As Match = rxConsulta.Match(sConsulta)
        If Not oConsulta.Success Then Throw New ArgumentException("Invalid query: " & sConsulta)

        Dim sPropiedad As String = oConsulta.Groups("propiedad").Value
        Dim oObjetos As IEnumerable(Of XElement) = XDocument.Load(Environment.GetEnvironmentVariable("WMI_DATA")) _
            .Descendants(oConsulta.Groups("clase").Value) _
            .Where(Function(x) sPropiedad = "" OrElse String.Equals(CStr(x.Attribute(sPropiedad)), oConsulta.Groups("valor").Value, StringComparison.OrdinalIgnoreCase))
        If oConsulta.Groups("asociados").Success Then oObjetos = oObjetos.SelectMany(Function(x) x.Elements())

        Dim oResultado As New ManagementObjectCollection
        oResultado.AddRange(oObjetos.Select(Function(x) New ManagementObject(x)))
        Return oResultado
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)
End Class

Public Class ManagementObject

    Private ReadOnly oElemento As XElement

    Friend Sub New(ByVal elemento As XElement)
        oElemento = elemento
    End Sub

    ' A property the element lacks reads Nothing, as in WMI.
    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            Return CStr(oElemento.Attribute(propertyName))
        End Get
    End Property

End Class
