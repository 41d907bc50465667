Option Strict Off

Public Class RuleTests

    '賞与の対象年月：前年の当月以前と、それより前は媒体で報告できない（元号によらず）
    <Fact>
    Public Sub BonusPeriodRejectsMonthsAYearOldInEveryEra()
        ' Two-digit Reiwa year: 2025 − 2018 = 7 gives "07".
        Dim reiwa As Func(Of Integer, String) = Function(year) (year - 2018).ToString("00")
        ' January of this year is accepted; the same month a year ago and December two years ago
        ' are not.
        Assert.True(IsLimitTodokedeNentuki("5", reiwa(Date.Now.Year), "01"))
        Assert.False(IsLimitTodokedeNentuki("5", reiwa(Date.Now.Year - 1), Date.Now.Month.ToString("00")))
        Assert.False(IsLimitTodokedeNentuki("5", reiwa(Date.Now.Year - 2), "12"))
        Assert.False(IsLimitTodokedeNentuki("4", "30", "12"))
    End Sub

    'ドライブの使用量：2GB を超えるディスクでもバイト数を返す
    <Fact>
    Public Sub UsedSpaceOfALargeDiskIsReturned()
        Dim drive As String = IO.Path.Combine(Environment.CurrentDirectory, "F:")
        IO.Directory.CreateDirectory(drive)
        Try
            Dim disk As New IO.DriveInfo(IO.Path.GetPathRoot(drive))
            ' Long, so sizes past 2 GB fit.
            Dim used As Long = disk.TotalSize - disk.TotalFreeSpace
            ' Allows 100,000,000 bytes either way for writes by other processes between the two
            ' readings.
            Assert.InRange(GetUsedDiskSpace("F"), used - 100000000, used + 100000000)
        Finally
            IO.Directory.Delete(drive)
        End Try
    End Sub

End Class
