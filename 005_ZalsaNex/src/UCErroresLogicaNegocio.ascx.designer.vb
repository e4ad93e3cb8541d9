Partial Public Class UCErroresLogicaNegocio

    '''<summary>
    '''blErrores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents blErrores As Global.System.Web.UI.WebControls.BulletedList

End Class
