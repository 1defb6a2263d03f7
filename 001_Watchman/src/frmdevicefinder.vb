' Searches the network for UPnP root devices and lists the camera-like ones in a grid from which
' the user can pick one. A button click (or the first timer tick) starts an asynchronous find
' whose callback object raises events back into the form. Each found device is logged to a text
' box and, if it passes a type/description filter, added as a row to a DataTable. When the search
' completes the table is bound to the grid, and double-clicking a row copies its manufacturer,
' model number and address into another form.
Imports System.ComponentModel
Imports UPNPLib

Public Class frmdevicefinder
    Public AllDevices As UPnPDevices = Nothing
    Public DeviceFinder As UPnPDeviceFinder = New UPnPDeviceFinderClass()
    Public WithEvents myDeviceFinderCallback As myUPnPDeviceFinderCallback = New myUPnPDeviceFinderCallback()
    ''' <summary>
    ''' Holds the handle returned by CreateAsyncFind, which StartAsyncFind needs to start that same
    ''' search.
    ''' </summary>
    Dim soRootDevice As Integer = 0
    ''' <summary>
    ''' Collects one row per accepted device, with columns created in Load; it is bound to the grid
    ''' only after the search finishes.
    ''' </summary>
    Dim rs1 As DataTable = New DataTable()

    Private Sub frmdevicefinder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 815
        Me.Height = 319
        Me.CenterToScreen()

        Dim t21c1 As DataColumn

        'presentation URL
        t21c1 = New DataColumn()
        t21c1.DataType = System.Type.GetType("System.String")
        t21c1.ColumnName = "c1"
        rs1.Columns.Add(t21c1)

        'manufacturer
        t21c1 = New DataColumn()
        t21c1.DataType = System.Type.GetType("System.String")
        t21c1.ColumnName = "c2"
        rs1.Columns.Add(t21c1)

        'model name
        t21c1 = New DataColumn()
        t21c1.DataType = System.Type.GetType("System.String")
        t21c1.ColumnName = "c3"
        rs1.Columns.Add(t21c1)

        'modelnumber
        t21c1 = New DataColumn()
        t21c1.DataType = System.Type.GetType("System.String")
        t21c1.ColumnName = "c4"
        rs1.Columns.Add(t21c1)

        'description
        t21c1 = New DataColumn()
        t21c1.DataType = System.Type.GetType("System.String")
        t21c1.ColumnName = "c5"
        rs1.Columns.Add(t21c1)


        'friendlyname
        t21c1 = New DataColumn()
        t21c1.DataType = System.Type.GetType("System.String")
        t21c1.ColumnName = "c6"
        rs1.Columns.Add(t21c1)

        'manufacturer URL
        t21c1 = New DataColumn()
        t21c1.DataType = System.Type.GetType("System.String")
        t21c1.ColumnName = "c7"
        rs1.Columns.Add(t21c1)

        'model URL
        t21c1 = New DataColumn()
        t21c1.DataType = System.Type.GetType("System.String")
        t21c1.ColumnName = "c8"
        rs1.Columns.Add(t21c1)

    End Sub

    Private Sub myDeviceFinderCallback_DeviceFound(ByVal lFindData As Integer, ByVal pDevice As IUPnPDevice) Handles myDeviceFinderCallback.DeviceFound
        ' Logs every found device, accepted or not: first a combined type---name---manufacturer
        ' line, then each of the three values again on its own line.
        TextBox1.Text = TextBox1.Text + vbCrLf + New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.Type + "---" + New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.FriendlyName + "---" + New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.ManufacturerName
        TextBox1.Text = TextBox1.Text + vbCrLf + New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.Type
        TextBox1.Text = TextBox1.Text + vbCrLf + New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.FriendlyName
        TextBox1.Text = TextBox1.Text + vbCrLf + New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.ManufacturerName

        Dim nrow As DataRow
        ' InStr is 1-based and returns 0 when the text is absent, so "> 0" accepts a match at
        ' any position. Or does not short-circuit, so all three tests always
        ' run.
        If InStr(New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.Type, "Basic:1.0") > 0 Or InStr(New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.Description, "Camera") > 0 Or InStr(New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.Type, "DigitalSecurityCamera:1") > 0 Then
            nrow = rs1.NewRow()
            nrow.Item("c1") = New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.PresentationURL
            nrow.Item("c2") = New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.ManufacturerName
            nrow.Item("c3") = New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.ModelName
            nrow.Item("c4") = New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.ModelNumber
            nrow.Item("c5") = New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.Description
            nrow.Item("c6") = New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.FriendlyName
            nrow.Item("c7") = New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.ManufacturerURL
            nrow.Item("c8") = New UPnPDeviceListItemWrapper(pDevice).UPnPDevice.ModelURL
            rs1.Rows.Add(nrow)
        End If

    End Sub

    Private Sub myDeviceFinderCallback_SearchOperationCompleted(ByVal lFindData As Integer) Handles myDeviceFinderCallback.SearchOperationCompleted
        ' Binding generates grid columns from rs1 in table order, which is why index 0 is
        ' PresentationURL and index 7 is ModelURL.
        t2c19.DataSource = rs1
        t2c19.Columns(0).HeaderText = "PresentationURL"
        t2c19.Columns(0).Width = 200
        t2c19.Columns(1).HeaderText = "ManufacturerName"
        t2c19.Columns(1).Width = 100
        t2c19.Columns(2).HeaderText = "ModelName"
        t2c19.Columns(2).Width = 100
        t2c19.Columns(3).HeaderText = "ModelNumber"
        t2c19.Columns(3).Width = 100
        t2c19.Columns(4).HeaderText = "Description"
        t2c19.Columns(4).Width = 200
        t2c19.Columns(5).HeaderText = "Friendly Name"
        t2c19.Columns(5).Width = 200
        t2c19.Columns(6).HeaderText = "ManufacturerURL"
        t2c19.Columns(6).Width = 200
        t2c19.Columns(7).HeaderText = "ModelURL"
        t2c19.Columns(7).Width = 200

        ' Undoes the busy look that startBtn_Click gave the button.
        startBtn.Image = Nothing
        startBtn.Text = "Start Scanning"
        PictureBox2.Visible = False
    End Sub

    Private Sub startBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles startBtn.Click

        ' Clearing first keeps a repeated scan from piling new rows onto the previous results.
        rs1.Rows.Clear()
        startBtn.Text = ""
        startBtn.Image = PictureBox1.Image

        ' Searches for every root device, with the callback object receiving results; the find
        ' only runs once StartAsyncFind is called with the returned handle.
        soRootDevice = DeviceFinder.CreateAsyncFind("upnp:rootdevice", 0, myDeviceFinderCallback)
        DeviceFinder.StartAsyncFind(soRootDevice)
        PictureBox2.Visible = True
    End Sub

    Private Sub frmdevicefinder_MenuComplete(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MenuComplete
        MsgBox("Hi")
        Me.Close()
    End Sub

    Private Sub t2c19_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles t2c19.DoubleClick
        Try
            ' Column 1 holds the manufacturer and column 3 the model number; each is added to its
            ' combo box only if not already listed, so repeated picks create no duplicates.
            If Not frmset.ComboBox1.Items.Contains(t2c19.Item(1, t2c19.CurrentRow.Index).Value) Then frmset.ComboBox1.Items.Add(t2c19.Item(1, t2c19.CurrentRow.Index).Value)
            If Not frmset.ComboBox2.Items.Contains(t2c19.Item(3, t2c19.CurrentRow.Index).Value) Then frmset.ComboBox2.Items.Add(t2c19.Item(3, t2c19.CurrentRow.Index).Value)
            frmset.ComboBox1.Text = t2c19.Item(1, t2c19.CurrentRow.Index).Value
            frmset.ComboBox2.Text = t2c19.Item(3, t2c19.CurrentRow.Index).Value
            Dim sipcam As String = t2c19.Item(0, t2c19.CurrentRow.Index).Value.ToString
            Dim camuri As Uri = Nothing
            If Uri.TryCreate(sipcam, UriKind.Absolute, camuri) Then sipcam = camuri.Authority
            sipcam = sipcam.Replace("/", "")
            sipcam = sipcam.Replace("http:", "")
            frmset.t2c15.Text = sipcam
            Me.Hide()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The first tick starts a scan with no click needed; disabling the timer right after keeps
        ' it from starting again.
        startBtn_Click(sender, e)
        Timer1.Enabled = False
    End Sub
End Class

''' <summary>
''' Adapts the UPnP finder's COM callback interface to .NET events so a form can handle results with
''' Handles clauses.
''' </summary>
Public Class myUPnPDeviceFinderCallback
    Implements IUPnPDeviceFinderCallback

    Public Delegate Sub DeviceFoundEventHandler(ByVal lFindData As Integer, ByVal pDevice As IUPnPDevice)
    Public Event DeviceFound As DeviceFoundEventHandler

    Public Delegate Sub DeviceLostEventHandler(ByVal lFindData As Integer, ByVal bstrUDN As String)
    Public Event DeviceLost As DeviceLostEventHandler

    Public Delegate Sub SearchOperationCompletedEventHandler(ByVal lFindData As Integer)
    Public Event SearchOperationCompleted As SearchOperationCompletedEventHandler

    ''' <summary>
    ''' Each callback method only re-raises its arguments as an event; with no Return, the function
    ''' returns Integer's default of 0.
    ''' </summary>
    Public Function DeviceAdded(ByVal lFindData As Integer, ByVal pDevice As UPNPLib.IUPnPDevice) As Integer Implements UPNPLib.IUPnPDeviceFinderCallback.DeviceAdded
        RaiseEvent DeviceFound(lFindData, pDevice)

    End Function

    Public Function DeviceRemoved(ByVal lFindData As Integer, ByVal bstrUDN As String) As Integer Implements UPNPLib.IUPnPDeviceFinderCallback.DeviceRemoved
        RaiseEvent DeviceLost(lFindData, bstrUDN)

    End Function

    Public Function SearchComplete(ByVal lFindData As Integer) As Integer Implements UPNPLib.IUPnPDeviceFinderCallback.SearchComplete
        RaiseEvent SearchOperationCompleted(lFindData)

    End Function
End Class
