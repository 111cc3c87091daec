' Stand-in for Visual Basic's GetObject on WMI's System Restore class, which needs COM and
' Windows: a restore point is a copy of the service table (ServiceTable.vb) saved beside it.
' Being a module of the global namespace, its GetObject is found before Microsoft.VisualBasic's.
Imports System.IO
Imports WindowsHostStubs

Namespace Global

    Public Module SystemRestoreHost

        Public Function GetObject(ByVal PathName As String) As Object
            If PathName <> "winmgmts:\\.\root\default:Systemrestore" Then Throw New Exception("Cannot create ActiveX component.")
            Return New SystemRestore
        End Function

    End Module

    Public Class SystemRestore

        ''' <summary>
        ''' Saves the service table as it stands under the description; 0 means success. For a user
        ''' who isn't an administrator it saves nothing and returns E_ACCESSDENIED.
        ''' </summary>
        Public Function CreateRestorePoint(ByVal Description As String, ByVal RestorePointType As Integer, ByVal EventType As Integer) As Integer
            If Not ServiceTable.Administrator Then Return &H80070005
            File.Copy(ServiceTable.TablePath, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Description & ".restorepoint"), True)
            Return 0
        End Function

    End Class

End Namespace
