' Discovers carrier plug-ins and looks them up by guid. FindCarriers scans this assembly's folder
' once, creates each concrete ICarrierInterface type that can be built without arguments, and
' caches the array in a shared field. Carrier searches that cached array, so repeated calls return
' the same instances.
Imports System.Reflection
Imports System.IO

Public Class Wrapper

    Public Shared ReadOnly Property Carrier(ByVal carrierGuid As String) As ICarrierInterface
        Get
            For Each c As ICarrierInterface In FindCarriers()
                ' Case-insensitive invariant-culture match; the first carrier with that guid wins
                ' and Nothing comes back when none matches, while a carrier whose Guid throws
                ' stops the search.
                If String.Compare(carrierGuid, c.Guid, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
                    Return c

                End If
            Next

            Return Nothing

        End Get

    End Property

#Region " Methods "

    Private Shared _carriers As ICarrierInterface()
    ''' <summary>
    ''' Finds all of the shipping carrier plugin assemblies.
    ''' </summary>
    ''' <returns>An ICarrierInterface array of available carriers</returns>
    Public Shared Function FindCarriers() As ICarrierInterface()

        ' Built once per process; plug-in files added later are not seen, and an empty result is
        ' cached too.
        If _carriers Is Nothing Then
            Dim carriers As New ArrayList()

            Dim assemblyDirectory As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
            For Each filename As String In Directory.GetFiles(assemblyDirectory, "Shipper.CarrierAccess.*.dll")

                Try
                    Dim loadedAssembly As Reflection.Assembly = Reflection.Assembly.LoadFile(filename)
                    Dim types() As Type = loadedAssembly.GetTypes()
                    For Each candidateType As Type In types
                        Dim interfaces As Type() = candidateType.GetInterfaces()
                        For Each iFace As Type In interfaces
                            ' Value types can always be created; classes need a public
                            ' parameterless constructor for Activator.CreateInstance.
                            If iFace Is GetType(ICarrierInterface) AndAlso Not candidateType.IsAbstract AndAlso (candidateType.IsValueType OrElse candidateType.GetConstructor(Type.EmptyTypes) IsNot Nothing) Then
                                carriers.Add(Activator.CreateInstance(candidateType))
                                Exit For
                            End If
                        Next iFace
                    Next candidateType

                Catch e As System.Reflection.ReflectionTypeLoadException
                    ' A plug-in that fails to load is written to debug output and skipped; the
                    ' remaining files are still scanned.
                    Diagnostics.Debug.WriteLine(e.ToString())
                Catch e2 As FileNotFoundException
                    Diagnostics.Debug.WriteLine(e2.ToString())
                End Try

            Next filename

            _carriers = carriers.ToArray(GetType(ICarrierInterface))
        End If

        Return _carriers

    End Function

#End Region ' Methods

End Class
