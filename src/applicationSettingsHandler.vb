'Valores guardados en un archivo XML, cada uno con su tipo, para que los lean y escriban todos los
'programas del equipo que usan el mismo archivo.
Public Class applicationSettingsHandler
    'El archivo compartido, en la carpeta del programa instalado dentro de los datos comunes del equipo.
    Public Shared ReadOnly Property defaultInCommonApplicationData As New applicationSettingsHandler(
        IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ET-Seguridad", "settings.xml"))

    Private ReadOnly filePath As String

    Public Sub New(filePath As String)
        Me.filePath = filePath
    End Sub

    'Lee el archivo en cada llamada, para ver lo que otro programa haya guardado entretanto.
    Public Function getValue(key As String, defaultValue As Object) As Object
        Dim setting As XElement = load().Root.Elements("setting").FirstOrDefault(Function(s) s.@key = key)
        If setting Is Nothing Then
            Return defaultValue
        End If
        Dim valueType As Type = Type.GetType(setting.@type)
        If valueType Is GetType(Version) Then
            Return Version.Parse(setting.Value)
        End If
        Return Convert.ChangeType(setting.Value, valueType, Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Sub setValue(key As String, value As Object)
        Dim document As XDocument = load()
        document.Root.Elements("setting").Where(Function(s) s.@key = key).Remove()
        Dim text As String = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        document.Root.Add(<setting key=<%= key %> type=<%= value.GetType().FullName %>><%= text %></setting>)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(filePath))
        document.Save(filePath)
    End Sub

    Private Function load() As XDocument
        If IO.File.Exists(filePath) Then
            Return XDocument.Load(filePath)
        End If
        Return New XDocument(<settings/>)
    End Function
End Class
