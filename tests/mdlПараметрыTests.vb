''' <summary>
''' Checks the values the parameters module holds for number "16": file names, project name,
''' dictionary look-ups and the connection string.
''' </summary>
Public Class mdlПараметрыTests

    <Fact>
    Sub BaseVariantGivesNamesAndLookUps()
        Assert.Equal("16", номерГЛР)
        Assert.Equal(Application.StartupPath & "\БД_16_ГЛР_3.1.mdb", strBD)
        Assert.Equal("16-ГЛР_шаблон_суб.xls", Shablon_GLR_sub)
        Assert.Equal("16-ГЛР_шаблон_лесн.xls", Shablon_GLR_lesn)
        Assert.Equal("16_ГЛР_3.1", appProject)
        Assert.Equal("АРМ 16-ГЛР", strНазваниеПр)
        Assert.Equal("43", dict_CodesBD_Base(номерГЛР))
        Assert.Equal("3.1", dict_Version_Base(номерГЛР))
        Assert.Equal("Установленные и выполненные мероприятия по охране и  защите лесов", dict_Заголовок_Base(номерГЛР_безООПТ))
        ' Filling the connection string format with strBD must give a quoted Data Source entry
        ' naming that same database path.
        Assert.Contains("Data Source='" & strBD & "'", String.Format(strConnBD, strBD))
    End Sub

End Class
