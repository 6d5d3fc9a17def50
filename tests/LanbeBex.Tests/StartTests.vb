''' <summary>The start's settings load (M_Main.GetSettings).</summary>
Public Class StartTests
    Inherits FormTest

    <Test>
    Public Sub ShippedDatabaseGivesTheFiveCodesAndTheBackupLimit()
        ' The limit is zeroed first, so reading 30 afterwards proves GetSettings loaded it from
        ' the database.
        CC.DBSaveLimit = 0
        Assert.That(GetSettings(), Iz.True)
        Assert.That({CC.AcCodeCash, CC.AcCodeCommute, CC.AcCodeProfitPY, CC.AcCodeSales, CC.AcCodeShokuti},
                    Iz.EqualTo({"1010", "5010", "3010", "4010", "9990"}))
        Assert.That(CC.DBSaveLimit, Iz.EqualTo(30))
    End Sub

    <Test>
    Public Sub MissingSpecialAccountIsNamedAndStopsTheStart()
        ' The SALES mark is cleared in the master, and the cached code is cleared too, so a value
        ' left by an earlier test cannot make the load succeed.
        Exec("UPDATE T_科目マスタ SET Special = '' WHERE Special = ?", "SALES")
        CC.AcCodeSales = String.Empty
        Assert.That(GetSettings(), Iz.False)
        Assert.That(Messages, Iz.EqualTo({"科目マスタに、[売上]のコードが見つかりません。"}))
    End Sub

    <Test>
    Public Sub EmptyBackupLimitStopsTheStart()
        ' A NULL limit makes the load fail with one error message from GetSettings.
        Exec("UPDATE T_設定 SET IntValue = NULL WHERE Item = 'DBSaveLimit'")
        Assert.That(GetSettings(), Iz.False)
        Assert.That(Messages.Single(), Does.StartWith("[Main]_[GetSettings]"))
    End Sub

End Class
