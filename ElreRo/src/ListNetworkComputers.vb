' Shows the computers of a WinNT domain or workgroup as a tree and as a grid of NetComp tiles on a
' panel, then pings each one to mark its tile online or offline. ListComputers walks the
' directory's computer entries and resolves an address for each. For each entry it adds a tree
' node and a tile, sets the shared fields RemoteMachineNameOrIp and PreStatus, and then calls
' CheckStatus. CheckStatus finds the matching tiles by address or name, sets their status from the
' ping reply and passes any online/offline change to PlaySound. The second constructor only fills
' those shared fields and the panel, for calls to CheckStatus without a listing.
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.DirectoryServices
Public Class ListNetworkComputers
    Dim strWorkGroup As String
    Dim TView As TreeView
    Dim Pnl As Panel
    Dim RemoteMachineNameOrIp As String
    Dim PreStatus As String
    ''' <summary>
    ''' Tile currently being built; while it is assigned here, the Handles clause on NetComClick is
    ''' wired to it.
    ''' </summary>
    WithEvents Nc As NetComp
    ''' <summary>
    ''' Top-left position of the next tile in the panel grid, and its column count within the
    ''' current row.
    ''' </summary>
    Dim X, Y, Count As Integer
    Public Sub New(ByVal WorkGroup As String, ByVal TView As TreeView, ByVal Pnl As Panel)
        Me.strWorkGroup = WorkGroup
        Me.TView = TView
        Me.Pnl = Pnl
    End Sub
    Public Sub New(ByVal RemoteMachineNameOrIp As String, ByVal Status As String, ByVal Pnl As Panel)
        Me.RemoteMachineNameOrIp = RemoteMachineNameOrIp
        Me.PreStatus = Status
        Me.Pnl = Pnl
    End Sub
    Public Sub ListComputers()
        Try
            ' Both views are cleared first so that a repeated call rebuilds the listing instead of
            ' appending to it.
            TView.Nodes.Clear()
            Pnl.Controls.Clear()
            Dim Anode As New TreeNode()
            'Set main node value.
            Anode.Text = Wgroup
            Anode.ImageIndex = 0
            'Add the main node in the tree first.
            TView.Nodes.Add(Anode)
            If strWorkGroup.Trim() = "" Then
                MessageBox.Show("Please provide a Domain Name.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            'The code that allows us to search the AD server.
            Dim mEntry As New DirectoryEntry("WinNT://" & strWorkGroup.Trim)
            'Filter for searching only computers.
            mEntry.Children.SchemaFilter.Add("computer")
            ' Tiles step 149 pixels right, and after five in a row the next one starts a row 150
            ' pixels lower. For example, tiles sit at X = 5, 154, 303, 452 and 601, then Count
            ' reaches 6 and the sixth tile lands at (5, 155).
            X = 5 : Y = 5 : Count = 1
            For Each objComputer As DirectoryEntry In mEntry.Children ' Each "computers" object added in the AD search
                'Create a new child node for each computer found.
                Dim Bnode As New TreeNode
                'Create the subitems array.
                Dim subit(1) As String
                Dim LowerLeftPoint As Point
                subit(0) = objComputer.Name
                Dim strIPAddress As IPHostEntry = Nothing
                Try
                    strIPAddress = Dns.GetHostByName(objComputer.Name)
                    Dim IPList() As IPAddress = strIPAddress.AddressList
                    Dim sIP As String = ""
                    ' Each pass overwrites subit(1), so the tooltip and tile get the last address
                    ' in AddressList; a failed lookup leaves an empty address.
                    For Each IP As IPAddress In IPList
                        subit(1) = IP.ToString
                    Next
                Catch ex As Exception
                    subit(1) = ""
                End Try
                'Assign the values to every child node we create.
                Bnode.Text = subit(0)
                Bnode.ToolTipText = subit(1)
                Bnode.ImageIndex = 8
                Bnode.SelectedImageIndex = 1
                'Add it to the main node we created before.
                Anode.Nodes.Add(Bnode)
                Nc = New NetComp
                Nc.IpAddress = subit(1) : Nc.MachineName = subit(0)
                ' New tiles start Online, so the first CheckStatus treats a timed-out ping as a
                ' drop and reports "Offline".
                Nc.Status = NetComp.UserStatus.Online : Nc.Location = New Point(X, Y)
                AddHandler Nc.MouseClick, AddressOf NetComClick
                Pnl.Controls.Add(Nc)
                'Call CheckStatus method to check and return the availibility of these computers.
                RemoteMachineNameOrIp = subit(0) : PreStatus = "OnLine" : CheckStatus()
                ' Clearing the WithEvents field detaches its Handles wiring from this tile,
                ' leaving the AddHandler subscription as the click handler that stays on it.
                Nc = Nothing
                X = X + 149 : Count = Count + 1
                If Count > 5 Then
                    Y = Y + 150 : X = 5 : Count = 1
                End If
            Next
            ' Any exception in the loop skips this expansion and is swallowed by the empty Catch,
            ' leaving the nodes and tiles built so far.
            TView.ExpandAll()
        Catch ex As Exception
        End Try
    End Sub
    Sub NetComClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Nc.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' sender is cast to NetComp, so this handler is meant only for clicks on tiles.
            MessageBox.Show(DirectCast(sender, NetComp).MachineName)
        End If
    End Sub
    Public Sub CheckStatus()
        Dim Stat As String = ""
        Dim RemoteMachineReply As PingReply
        ' Ping timeout in milliseconds.
        Dim timeout As Short = 5
        Dim Ping As Ping
        Ping = New Ping
        Try
            ' A send that throws, for example for a name that cannot be resolved, goes to the
            ' Catch block, which marks the matching tiles offline.
            RemoteMachineReply = Ping.Send(RemoteMachineNameOrIp, timeout)
            For Each ctl In Pnl.Controls
                ' Matching by address or by name lets the same method work whether
                ' RemoteMachineNameOrIp holds an IP or a host name.
                If CType(ctl, NetComp).IpAddress = RemoteMachineNameOrIp Or CType(ctl, NetComp).MachineName = RemoteMachineNameOrIp Then
                    ' PreStatus is overwritten from the tile's current status, so the value passed
                    ' in by the caller matters only when no tile matches.
                    If CType(ctl, NetComp).Status = NetComp.UserStatus.Offline Then
                        PreStatus = "OffLine"
                    Else
                        PreStatus = "OnLine"
                    End If
                    If CType(ctl, NetComp).IpAddress = RemoteMachineNameOrIp Or CType(ctl, NetComp).MachineName = RemoteMachineNameOrIp Then
                        ' A reply other than TimedOut or Success leaves Stat empty and the tile
                        ' unchanged, so no sound is triggered.
                        If RemoteMachineReply.Status = IPStatus.TimedOut Then
                            CType(ctl, NetComp).Status = NetComp.UserStatus.Offline
                            Stat = "OffLine"
                        ElseIf RemoteMachineReply.Status = IPStatus.Success Then
                            Stat = "OnLine"
                            CType(ctl, NetComp).Status = NetComp.UserStatus.Online
                        End If
                    End If
                    ' Only a change plays a sound. For example, an Online tile whose ping times
                    ' out gives PreStatus "OnLine" and Stat "OffLine", so "Offline" is passed.
                    If PreStatus = "OnLine" And Stat = "OffLine" Then
                        PlaySound("Offline", RemoteMachineNameOrIp)
                    ElseIf PreStatus = "OffLine" And Stat = "OnLine" Then
                        PlaySound("Online", RemoteMachineNameOrIp)
                    End If
                End If

            Next
        Catch
            For Each ctl In Pnl.Controls
                If CType(ctl, NetComp).IpAddress = RemoteMachineNameOrIp Or CType(ctl, NetComp).MachineName = RemoteMachineNameOrIp Then
                    CType(ctl, NetComp).Status = NetComp.UserStatus.Offline
                    Stat = "OffLine"
                End If
                If PreStatus = "OnLine" And Stat = "OffLine" Then
                    PlaySound("Offline", RemoteMachineNameOrIp)
                ElseIf PreStatus = "OffLine" And Stat = "OnLine" Then
                    PlaySound("Online", RemoteMachineNameOrIp)
                End If
            Next
        Finally
            ' Ping holds unmanaged resources, so Finally disposes it on every path.
            Ping.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Receives "Online" or "Offline" from CheckStatus, together with the machine name or address
    ''' that changed.
    ''' </summary>
    Private Sub PlaySound(ByVal Sound As String, ByVal Machine As String)
        If Sound = "Online" Then
        ElseIf Sound = "Offline" Then
        End If
    End Sub
End Class
