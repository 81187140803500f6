Partial Class XfrmBudgetAnnuali
    Inherits DevExpress.XtraEditors.XtraForm

End Class
