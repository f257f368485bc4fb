<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Boolean field starts as False until something assigns it, so any check on this flag sees
    ''' False before that.
    ''' </summary>
    Private VERIFICA_LINGUAGGIO_PROGETTO As Boolean


#Region " Codice generato da Progettazione Windows Form "

    'Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer

#End Region

End Class
