' Scans a folder for files ending in ".dll", loads each as an assembly, and creates one instance
' of every non-abstract type whose direct base type is BasePatientPlugin, appending it to the
' public PluginsList. Failures are logged, not thrown: a bad file is skipped, while a missing
' folder or a failed listing ends the scan. Each call appends, so loading the same folder twice
' gives duplicate instances.
Imports System.IO
Imports System.Reflection

Public Class PatientPluginManager

    Public PluginsList As New ArrayList
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Loads the dll's in the given path
    ''' </summary>
    ''' <param name="Path">FileSystem path to dll's</param>
    Public Sub LoadPlugins(Path As String)
        log.Debug("Loading plugin from : " & Path)
        Try
            If Directory.Exists(Path) Then
                Dim PluginsArray As String() = Directory.GetFiles(Path)
                ' An empty folder is only logged; the loop below then runs zero times.
                If PluginsArray.Length = 0 Then
                    log.Debug("No plugins found to load.")
                End If
                Dim pa As Assembly
                Dim PluginClassInstance As BasePatientPlugin
                For Each PluginFile As String In PluginsArray
                    ' EndsWith is case-sensitive here, so a file named "Plugin.DLL" is skipped.
                    If PluginFile.EndsWith(".dll") Then
                        Try
                            log.Debug("loading : " & PluginFile)
                            pa = Assembly.LoadFile(PluginFile)
                            If pa IsNot Nothing Then
                                For Each Tipe As Type In pa.GetTypes
                                    ' Only direct subclasses match; a type deriving from a
                                    ' subclass of BasePatientPlugin is not picked up.
                                    If Tipe.BaseType IsNot Nothing AndAlso Tipe.BaseType.Equals(GetType(BasePatientPlugin)) AndAlso Not Tipe.IsAbstract Then
                                        'Investigate if the type has a plug-in class.
                                        PluginClassInstance = CType(Activator.CreateInstance(Tipe), BasePatientPlugin)
                                        ' Creating the instance needs a public parameterless
                                        ' constructor.
                                        PluginsList.Add(PluginClassInstance)
                                    End If
                                Next
                            End If
                        Catch ex As Exception
                            ' Any failure in one file, including a type that fails to construct,
                            ' skips that file's remaining types but not the other files.
                            log.Warn("Unable to load plugin dll : " & PluginFile & " ex=" & ex.Message)
                        End Try
                    End If
                Next
            Else
                log.Warn("No plug-ins loaded. The plug-in path: '" & Path & "' does not exist.")
            End If
        Catch ex As Exception
            'Something went wrong while loading the plug-ins...
            log.Error("Unable to load plug-ins from path: '" & Path & "'", ex)
        End Try
    End Sub

End Class
