''' <summary>
''' Preview window of the label print. PrintPop hands it the report through CrystalReportViewer1.
''' </summary>
Public Class AtenaPreview
End Class
