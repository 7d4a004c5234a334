Imports System.Threading
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the title lacks that prefix, the whole title is kept.
        strVersion = Replace(Me.Text, "NorviRix, ", "")

        ' Sets the thread culture before any text is parsed, so CDbl below and later number
        ' formatting use a period as the decimal separator whatever the Windows regional settings
        ' are.
        My.Application.ChangeCulture("en-US")

        '7/20/12 Had to put in a delay for a new Elreria computer.  The processor was too fast and the cboLinearUnits and cboTempUnits would
        'hang at startup.  Initially I added a messagebox to pause it, but found that a timer would work too.  The minimum delay at 10 was
        'enough.
        Timer1.Start()

        frmTempChartRangeRun = New frmTempChartRange
        frmOrderOfMBRun = New frmOrderOfMB


        'Load the settings so you know which temp chart to use
        My.Settings.OptionTempAuto = True
        ' Both settings are overwritten and saved on every start, so a value saved in an earlier
        ' session never carries over.
        My.Settings.Save()
        My.Settings.PrintLongTempChart = False
        My.Settings.Save()


        Interactive = True

        'load variables for bondagent temp for bond films to film bearings. 
        dblEnteredBondAgentFilmThk = CDbl(Me.txtBondAgentFilmThk.Text)
        dblEnteredBondAgentFilmThkScale = 1
        dblEnteredTotalWidthOfKeepers = CDbl(Me.txtTotalWidthOfKeepers.Text)
        dblEnteredTotalWidthOfKeepersScale = 1
        dblEnteredGM2401Thk = CDbl(Me.txtGM2401Thk.Text)
        dblEnteredGM2401ThkScale = 1


        'populate combo boxes
        'populate linear units combo box
        cboLinearUnits.Items.Add("Metric (mm)")
        cboLinearUnits.Items.Add("Imperial (in)")
        ' Setting Text to an item's exact string also selects that item, so it must match the
        ' string added above.
        cboLinearUnits.Text = "Metric (mm)"

        'populate temperature units combo box
        cboTempUnits.Items.Add("Celsius")
        cboTempUnits.Items.Add("Fahrenheit")
        cboTempUnits.Text = "Celsius"


        txtMaximumOperatingTemperature.Text = "45"
        txtMinimumOperatingTemperature.Text = "-2"
        txtMachineShopAmbientTemperature.Text = "21"
        ' Any PaperSize other than exactly "A", including an empty one, falls through to A4.
        If My.Settings.PaperSize = "A" Then
            tsiASizePaper.Checked = True
            tsiA4SizePaper.Checked = False
            tsbPrint.ToolTipText = "Print A Size"
        Else
            tsiASizePaper.Checked = False
            tsiA4SizePaper.Checked = True
            tsbPrint.ToolTipText = "Print A4 Size"
        End If

        LoadBondingAgent(Me, 1, 1)
        cboBondingAgent.Text = "TG-75"


        LoadTypeOfSTAXL(Me)
        cboTypeOfStaxl.Text = "A42"

        'put in for speed
        rtbResults.Visible = False

        dgvTemperatureChart.Visible = False
        SettingTempChartDefaults = False

        'I had to put this in as with some forms resizing I kept loosing the fact the rtbResults were read only.

        rtbResults.ReadOnly = True
        ' This must come after ReadOnly, because making a RichTextBox read-only switches its
        ' background to the grey control colour.
        rtbResults.BackColor = Color.White

        rbPumpElreriaMiniumClearance.Checked = True

    End Sub


End Class
