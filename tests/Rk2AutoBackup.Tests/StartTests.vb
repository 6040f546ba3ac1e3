Imports System.Diagnostics

''' <summary>
''' The start: the forms made as the program makes them (My.Forms), with their resources.
''' </summary>
<Collection("UI")>
Public Class StartTests

    <Fact>
    Public Sub Forms_are_made_with_their_resources()
        Dim main As frm_main = Global.Rk2AutoBackup.My.MyProject.Forms.frm_main
        Dim dlg As frm_EvtSet = Global.Rk2AutoBackup.My.MyProject.Forms.frm_EvtSet
        Try
            Assert.Equal(New Drawing.Size(65, 65), main.btn_exec.Image.Size)
            Assert.NotNull(main.btn_End_m.Image)
            Assert.NotNull(main.Icon)
            Assert.Equal(New Drawing.Size(96, 48), dlg.btn_Set_m.Image.Size)
            Assert.NotNull(dlg.btn_Rtn.Image)
            Assert.NotNull(dlg.Icon)
        Finally
            main.Dispose()
            dlg.Dispose()
        End Try
    End Sub

End Class
