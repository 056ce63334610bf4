Partial Public Class Scheduler

    '''<summary>
    '''CarsSchedulingDataSource-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren in die .designer.vb-Datei verschieben.
    '''</remarks>
    Protected WithEvents CarsSchedulingDataSource As Global.System.Web.UI.WebControls.SqlDataSource

    '''<summary>
    '''ASPxScheduler1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren in die .designer.vb-Datei verschieben.
    '''</remarks>
    Protected WithEvents ASPxScheduler1 As Global.DevExpress.Web.ASPxScheduler.ASPxScheduler
End Class
