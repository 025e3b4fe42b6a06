Imports WmiInfo.WMI
Imports Xunit

Public Class ProcessInfoTests
    Private ReadOnly m_self As Process = Process.GetCurrentProcess()

    <Fact>
    Public Sub GetAllProcessListsOwnProcess()
        Dim own = ProcessInfo.GetAllProcess().Single(Function(p) p.ProcessID = m_self.Id)
        Assert.Equal(m_self.ProcessName & ".exe", own.Name)
        Assert.Equal(Environment.UserName, own.Owner)
        Assert.InRange((own.CreationDate - m_self.StartTime).TotalSeconds, -2, 2)
        Assert.True(own.WorkingSetSizeNow > 0)
    End Sub

    <Fact>
    Public Sub IsSameOwnerByPIDTellsOwnFromOthers()
        Assert.True(ProcessInfo.IsSameOwnerByPID(m_self.Id))
        Using other As Process = Process.Start("setpriv", "--reuid=nobody --regid=nogroup --clear-groups sleep 30")
            Threading.Thread.Sleep(300)
            Assert.False(ProcessInfo.IsSameOwnerByPID(other.Id))
            other.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub IsSameOwnerByPIDIsFalseForNoSuchProcess()
        Assert.False(ProcessInfo.IsSameOwnerByPID(Integer.MaxValue))
    End Sub

    <Fact>
    Public Sub IsSameOwnerByPIDIgnoresCase()
        Assert.True(ProcessInfo.IsSameOwnerByPID(Environment.UserName.ToUpper(), m_self.Id))
        Assert.False(ProcessInfo.IsSameOwnerByPID(Environment.UserName & "x", m_self.Id))
    End Sub

    <Fact>
    Public Sub GetAllProcessByHostAnswersForThisMachineOnly()
        Assert.Contains(ProcessInfo.GetAllProcess("localhost", "user", "password"), Function(p) p.ProcessID = m_self.Id)
        Assert.ThrowsAny(Of Exception)(Function() ProcessInfo.GetAllProcess("otherhost.invalid", "", ""))
    End Sub
End Class
