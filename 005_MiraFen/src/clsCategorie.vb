''' <summary>
''' SQL fragments of the prescription categories per region, filled by CaricaCategorie (indir.vb)
''' and used by frmEsiti to filter PrescView.
''' </summary>
Public Class clsCategorie
    Public Esami As String
    Public EsamiColonna As String
    Public Riabilitazione As String
    Public RiabilitazioneColonna As String
    Public Visite As String
    Public VisiteColonna As String
    Public Strumentale As String
    Public StrumentaleColonna As String
    Public Altre As String
    Public AltreColonna As String
    Public LibereBianchePrivate As String
    Public LibereBianchePrivateColonna As String
End Class
