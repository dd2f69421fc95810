Imports System.Runtime.ExceptionServices
Imports Microsoft.Office.Core

''' <summary>
''' Starts the add-in once, as the Outlook stand-in does, and works the forms as a user would.
''' </summary>
Friend Module Ui
    Friend ReadOnly Ribbon As IRibbonExtensibility = OutlookStandIn.Host.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mailbox.xml"))

    ''' <summary>
    ''' Calls open, which shows a form of type T (a modal one blocks), runs use on that form and
    ''' closes it if use left it open. Fails when open shows no such form.
    ''' </summary>
    Friend Sub Modal(Of T As Form)(ByVal open As Action, ByVal use As Action(Of T), Optional ByVal typeName As String = Nothing)
        Dim shown As T = Nothing
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                Dim f As T = Application.OpenForms.OfType(Of T).LastOrDefault(Function(x) x.Visible AndAlso (typeName Is Nothing OrElse x.GetType().Name = typeName))
                If f Is Nothing Then Return
                timer.Stop()
                shown = f
                Try
                    use(f)
                Catch ex As Exception
                    failure = ex
                End Try
                If f.Visible Then f.Close()
            End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.True(shown IsNot Nothing, GetType(T).Name & " did not open")
        ' Mono's finalizer fails on an undisposed form that a modal dialog gave an owner.
        shown.Dispose()
    End Sub

    ''' <summary>The SMS window, opened by the ribbon button.</summary>
    Friend Sub SmsWindow(ByVal use As Action(Of OLMain))
        Modal(Of OLMain)(Sub() CType(Ribbon, SyvoTiaRibbon).OnTextButton(Nothing), use)
    End Sub

    ''' <summary>The title of the message box that open shows.</summary>
    Friend Function Warning(ByVal open As Action) As String
        Dim title As String = Nothing
        Modal(Of Form)(open, Sub(box) title = box.Text, "MessageBoxForm")
        Return title
    End Function

    ''' <summary>What open sends: the Outlook stand-in prints each mail it sends.</summary>
    Friend Function Sent(ByVal open As Action) As String
        Dim was As IO.TextWriter = Console.Out
        Dim out As New IO.StringWriter
        Console.SetOut(out)
        Try
            open()
        Finally
            Console.SetOut(was)
        End Try
        Return out.ToString()
    End Function

    Friend Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray()
    End Function
End Module
