' Stand-in for the enrollment part of the fingerprint reader SDK (DPFP.Processing.Enrollment and
' DPFP.Template.Serialize) that HuellaEnroll uses. No reader is attached to this machine, so no
' sample ever arrives: the enrollment stays incomplete and no template is ever ready.
Namespace DPFP
    Partial Public Class Template
        Public Sub Serialize(stream As System.IO.Stream)
        End Sub
    End Class
End Namespace

Namespace DPFP.Processing
    Public Class Enrollment
        Public Enum Status
            Unknown
            Insufficient
            Failed
            Ready
        End Enum

        Private Const Necesarias As Integer = 4
        Private Agregadas As Integer = 0

        Public ReadOnly Property FeaturesNeeded As Integer
            Get
                Return Necesarias - Agregadas
            End Get
        End Property

        Public ReadOnly Property TemplateStatus As Status
            Get
                Return If(Agregadas >= Necesarias, Status.Ready, Status.Insufficient)
            End Get
        End Property

        Public ReadOnly Property Template As DPFP.Template
            Get
                Return If(TemplateStatus = Status.Ready, New DPFP.Template, Nothing)
            End Get
        End Property

        Public Sub AddFeatures(features As DPFP.FeatureSet)
            If features IsNot Nothing And Agregadas < Necesarias Then Agregadas += 1
        End Sub

        Public Sub Clear()
            Agregadas = 0
        End Sub
    End Class
End Namespace
