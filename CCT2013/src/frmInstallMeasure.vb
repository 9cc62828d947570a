Option Strict Off
Option Explicit On
''' <summary>
''' The measure page at the installation-report level; it shows the measure as the measure page
''' does.
''' </summary>
Friend Class frmInstallMeasure
    Inherits frmMeasureData1

    Private Shared m_DefInstance As frmInstallMeasure

    Public Shared Shadows ReadOnly Property DefInstance() As frmInstallMeasure
        Get
            If m_DefInstance Is Nothing OrElse m_DefInstance.IsDisposed Then
                m_DefInstance = New frmInstallMeasure()
                m_DefInstance.Name = "frmInstallMeasure"
            End If
            Return m_DefInstance
        End Get
    End Property
End Class
