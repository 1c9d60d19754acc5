''' <summary>
''' Preview form: its DocumentViewer1 shows the report set as DocumentSource.
''' </summary>
Public Class frmIn
End Class
