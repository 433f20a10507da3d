/*
 * Draws one or two curve variants onto chart1 from three settings kept in fields: edition, soil
 * class and risk. Every radio-button handler stores its setting and calls button1.PerformClick,
 * which runs button1_Click_1; that handler derives S0, S, T0 and Ts from soil and risk, rebuilds
 * all series and places the markers at the period held in label8. chart1_MouseMove turns the
 * cursor's x position into a period, moves the markers and writes the curve values into the
 * readout labels, so label8 carries the last period from one redraw to the next. button2_Click
 * takes period and step from label1 and label2 and the edition from label9, then writes that
 * edition's points to a text file using the S0, S, T0 and Ts left by the last redraw. The fields
 * t, N and B are scratch values that each handler overwrites.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Drawing;  

namespace WindowsFormsApplication1
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Form1 draws the elastic spectrum curves for the chosen edition, soil class and risk
        /// level. It follows the cursor with a marker and a value readout, and writes curve points
        /// to a text file. name holds the file name the save dialog proposes.
        /// </summary>
        string name;
        /// <summary>
        /// Codes 1 to 4 as set by the radio handlers; ver 2 means both editions are drawn together.
        /// The defaults match the buttons the designer checks: 3th, III and High.
        /// </summary>
        int ver = 3, soil = 3, risk = 3;
        /// <summary>
        /// S0, S, T0 and Ts are overwritten from soil (and risk, on soil VI) at each redraw, and
        /// the mouse handler and export read them as they were left. The defaults are the soil III
        /// set. B holds the last curve value sent to a readout label.
        /// </summary>
        double B = 0, S0 = 1.1, S = 1.75, T0 = 0.15, Ts = 0.70;
        /// <summary>
        /// t is the period used by every loop and marker calculation, and N is the long-period
        /// factor of the 4th-edition curve. Both are shared fields, so a handler may leave them
        /// changed for the next one.
        /// </summary>
        double t = 0;
        double N = 0;
        /// <summary>
        /// button2_Click replaces both values from label2 and label1 before using them, so these
        /// defaults never reach an export.
        /// </summary>
        double step = 0.01, period = 5.00;

        /// <summary>
        /// The redraw runs once the controls exist, so the chart gets its series and axes;
        /// Form1_Load asks for the same redraw again.
        /// </summary>
        public Form1()
        {
            InitializeComponent();
            button1.PerformClick();
        }

        /// <summary>
        /// Rebuilds the whole chart from the current edition, soil and risk. It is the common
        /// redraw target of every radio handler, the constructor and Form1_Load, and it leaves S0,
        /// S, T0 and Ts set for chart1_MouseMove and button2_Click.
        /// </summary>
        private void button1_Click_1(object sender, EventArgs e)
        {
            // Clearing first drops the points of the previous redraw, so each series is filled
            // from empty. S1 and S2 carry the 3rd-edition (blue) and 4th-edition (red) curves. S4
            // and S5 are replaced again further down as marker series.
            chart1.Series.Clear();
            chart1.Series.Add("S1");
            chart1.Series["S1"].Color = Color.FromArgb(0, 0, 250);
            chart1.Series.Add("S2");
            chart1.Series["S2"].Color = Color.FromArgb(250, 0, 0);
            chart1.Series.Add("S3");
            chart1.Series["S3"].Color = Color.FromArgb(0, 250, 0);
            chart1.Series.Add("S4");
            chart1.Series["S4"].Color = Color.FromArgb(0, 0, 250);
            chart1.Series.Add("S5");
            chart1.Series["S5"].Color = Color.FromArgb(250, 0, 0);

            // The axis ranges are fixed and do not follow the data. The highest plateau, S + 1 =
            // 3.25 on soil VI with Low or Intermediate risk, still fits under the Y maximum of
            // 3.5.
            chart1.ChartAreas[0].AxisX.Minimum = 0;
            chart1.ChartAreas[0].AxisX.Maximum = 5;
            chart1.ChartAreas[0].AxisX.Interval = 0.5;
            chart1.ChartAreas[0].AxisY.Interval = 0.5;
            chart1.ChartAreas[0].AxisX.LabelStyle.Font = chart1.ChartAreas[0].AxisY.LabelStyle.Font = new Font("cambria", 11, GraphicsUnit.Pixel);
            chart1.ChartAreas[0].AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash;
            chart1.ChartAreas[0].AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash;
            chart1.ChartAreas[0].AxisY.Minimum = 0;
            chart1.ChartAreas[0].AxisY.Maximum = 3.5;
            chart1.Series["S1"].ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line;
            chart1.Series["S2"].ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line;
            chart1.Series["S3"].ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line;
            
            // The edition is read again from the radio buttons on each redraw.
            if (radioButton1.Checked == true)
            {
                ver = 3;
            }
            if (radioButton2.Checked == true)
            {
                ver = 4;
            }
            if (radioButton11.Checked == true)
            {
                ver = 2;
            }

            if (soil == 1)
            {
                S0 = 1;
                S = 1.5;
                T0 = 0.1;
                Ts = 0.4;
            }
            else if (soil == 2)
            {
                S0 = 1;
                S = 1.5;
                T0 = 0.1;
                Ts = 0.5;
            }
            else if (soil == 3)
            {
                S0 = 1.10;
                S = 1.75;
                T0 = 0.15;
                Ts = 0.70;
            }
            else if (soil == 4)
            {
                // Soil VI is the only case where risk changes S0 and S. Risk codes 1 and 2 raise
                // the plateau to 3.25, while High and Very High keep the soil III values of 1.1
                // and 1.75.
                T0 = 0.15;
                Ts = 1.0;
                if (risk < 3)
                {
                    S0 = 1.3;
                    S = 2.25;
                }
                else
                {
                    S0 = 1.10;
                    S = 1.75;
                }
            }
            //2-----------------------------------------------------------------------2
            if (ver == 2)
            {
                // 3rd-edition curve: a straight rise from 1 at period 0 to S + 1 at T0, flat until
                // Ts, then decaying as (Ts / t)^(2/3). For soil III at t = 1.4 this is 2.75 ×
                // 0.5^(2/3) ≈ 1.73.
                chart1.Series["S1"].Points.AddXY(0, 1);
                chart1.Series["S1"].Points.AddXY(T0, S + 1);
                chart1.Series["S1"].Points.AddXY(Ts, S + 1);
                // The step is added before each point is plotted, so the tail starts at Ts + 0.01.
                // It ends at the first t that is no longer ≤ 5, give or take floating-point drift
                // from the repeated additions.
                t = Ts;
                while (t <= 5)
                {
                    t = t + 0.01;
                    chart1.Series["S1"].Points.AddXY(t, (S + 1) * Math.Pow((Ts / t), 0.666666666666667));
                }

                // The 4th-edition ramp starts at S0 instead of 1 and still reaches S + 1 at T0,
                // because S0 + (S − S0 + 1) = S + 1. For soil III it runs from 1.1 to 2.75.
                t = 0;
                while (t < T0)
                {
                    chart1.Series["S2"].Points.AddXY(t, S0 + (S - S0 + 1) * (t / T0));
                    t = t + 0.01;
                }
                chart1.Series["S2"].Points.AddXY(T0, S + 1);
                chart1.Series["S2"].Points.AddXY(Ts, S + 1);

                // Between Ts and 4, N grows linearly from 1 at Ts to 1.7 at t = 4, or to 1.36 for
                // risk codes 1 and 2. For example, with soil III, High risk and t = 2.35, N = 0.7
                // / 3.3 × 1.65 + 1 = 1.35, and the value is 1.35 × 2.75 × 0.7 / 2.35 ≈ 1.106.
                t = Ts;
                while (t < 4)
                {
                    t = t + 0.01;
                    N = (0.70 / (4 - Ts)) * (t - Ts) + 1;
                    if (risk < 3)
                    {
                        N = (0.36 / (4 - Ts)) * (t - Ts) + 1;
                    }
                    chart1.Series["S2"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                }

                // Past 4, N stays at the value the ramp ends on (1.7 or 1.36), so the curve joins
                // the previous segment without a jump at t = 4. For soil III with High risk the
                // value there is 1.7 × 2.75 × 0.175 ≈ 0.818.
                t = 4;
                while (t <= 5)
                {
                    t = t + 0.01;
                    N = 1.7;
                    if (risk < 3)
                    {
                        N = 1.36;
                    }
                    chart1.Series["S2"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                }
            }
            //3-----------------------------------------------------------------------3
            if (ver == 3)
            {
                // Same 3rd-edition curve as in the combined case, drawn alone into S1.
                chart1.Series["S1"].Points.AddXY(0, 1);
                chart1.Series["S1"].Points.AddXY(T0, S + 1);
                chart1.Series["S1"].Points.AddXY(Ts, S + 1);
                t = Ts;
                while (t <= 5)
                {
                    t = t + 0.01;
                    chart1.Series["S1"].Points.AddXY(t, (S + 1) * Math.Pow((Ts / t), 0.666666666666667));
                }
            }
            //4-----------------------------------------------------------------------4
            if (ver == 4)
            {
                // Same 4th-edition curve as in the combined case, drawn alone into S2.
                t = 0;
                while (t < T0)
                {
                    chart1.Series["S2"].Points.AddXY(t, S0 + (S - S0 + 1) * (t / T0));
                    t = t + 0.01;
                }
                chart1.Series["S2"].Points.AddXY(T0, S + 1);
                chart1.Series["S2"].Points.AddXY(Ts, S + 1);

                t = Ts;
                while (t < 4)
                {
                    t = t + 0.01;
                    N = (0.70 / (4 - Ts)) * (t - Ts) + 1;
                    if (risk < 3)
                    {
                        N = (0.36 / (4 - Ts)) * (t - Ts) + 1;
                    }
                    chart1.Series["S2"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                }

                t = 4;
                while (t <= 5)
                {
                    t = t + 0.01;
                    N = 1.7;
                    if (risk < 3)
                    {
                        N = 1.36;
                    }
                    chart1.Series["S2"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                }
            }

            // S4 and S5 are re-created as point series with circle markers, as chart1_MouseMove
            // also does. Each then holds only the single marker placed below.
            chart1.Series.Remove(chart1.Series["S4"]);
            chart1.Series.Remove(chart1.Series["S5"]);

            chart1.Series.Add("S4");
            chart1.Series["S4"].Color = Color.FromArgb(0, 0, 250);
            chart1.Series["S4"].ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType .Point;
            chart1.Series["S4"].MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle;
            chart1.Series["S4"].MarkerSize = 7;
            chart1.Series.Add("S5");
            chart1.Series["S5"].Color = Color.FromArgb(250, 0, 0);
            chart1.Series["S5"].ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point;
            chart1.Series["S5"].MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle;
            chart1.Series["S5"].MarkerSize = 7;

            // label8 holds the period of the last marker, rounded to two places; the designer
            // starts it at "1". Reading it back puts the marker at the same period after a change
            // of edition, soil or risk. Both conversions use the current culture, so the text
            // round-trips.
            t = Convert.ToDouble(label8.Text);

            // Clamping to 0 means no branch below matches, since each requires 0 < t. No marker is
            // then placed and the readout labels keep their old text. The same happens for t above
            // 5.
            if (t<0)
            {
                t = 0;
            }

            // In the combined mode both markers are set. S4 and label5 follow the 3rd-edition
            // curve, and S5 and label6 follow the 4th. Each branch repeats the formula of the
            // segment that t falls in, so the marker sits on the drawn line.
            if (ver == 2)
            {
                // 1 + S × t / T0 is the straight line from (0, 1) to (T0, S + 1) that S1 draws.
                // For example, with soil III at t = 0.075 this gives 1 + 1.75 × 0.5 = 1.875.
                if(0 < t && t < T0)
                {
                    chart1.Series["S4"].Points.AddXY(t, 1 + S * (t / T0));
                    B = 1 + S * (t / T0);
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if(0 < t && t < Ts)
                {
                    chart1.Series["S4"].Points.AddXY(t , 1 + S);
                    B = 1 + S;
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if(0 < t && t <= 5)
                {
                    chart1.Series["S4"].Points.AddXY(t , (S + 1) * Math.Pow((Ts / t), 0.666666666666667));
                    B = (S + 1) * Math.Pow((Ts / t), 0.666666666666667);
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }

                // The 4th-edition marker uses the segment limits T0, Ts, 4 and 5. Its value
                // between Ts and 4 includes the growing factor N, exactly as in the drawn curve.
                if (0 < t && t < T0)
                {
                    chart1.Series["S5"].Points.AddXY(t, S0 + (S - S0 + 1) * (t / T0));
                    B =  S0 + (S - S0 + 1) * (t / T0);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < Ts)
                {
                    chart1.Series["S5"].Points.AddXY(t, 1 + S);
                    B = 1 + S;
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < 4)
                {
                    N = (0.70 / (4 - Ts)) * (t - Ts) + 1;
                    if (risk < 3)
                    {
                        N = (0.36 / (4 - Ts)) * (t - Ts) + 1;
                    }
                    chart1.Series["S5"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                    B = N * (S + 1) * (Ts / t);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t <= 5)
                {
                    N = 1.7;
                    if (risk < 3)
                    {
                        N = 1.36;
                    }
                    chart1.Series["S5"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                    B = N * (S + 1) * (Ts / t);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
            }
            // With only the 3rd edition shown, only S4 and label5 change. label6 keeps whatever it
            // last showed, and is hidden in this mode.
            if (ver == 3)
            {
                if (0 < t && t < T0)
                {
                    chart1.Series["S4"].Points.AddXY(t, 1 + S * (t / T0));
                    B = 1 + S * (t / T0);
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < Ts)
                {
                    chart1.Series["S4"].Points.AddXY(t, 1 + S);
                    B = 1 + S;
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t <= 5)
                {
                    chart1.Series["S4"].Points.AddXY(t, (S + 1) * Math.Pow((Ts / t), 0.666666666666667));
                    B = (S + 1) * Math.Pow((Ts / t), 0.666666666666667);
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
            }
            // With only the 4th edition shown, only S5 and label6 change.
            if (ver == 4)
            {

                if (0 < t && t < T0)
                {
                    chart1.Series["S5"].Points.AddXY(t, S0 + (S - S0 + 1) * (t / T0));
                    B = S0 + (S - S0 + 1) * (t / T0);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < Ts)
                {
                    chart1.Series["S5"].Points.AddXY(t, 1 + S);
                    B = 1 + S;
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < 4)
                {
                    N = (0.70 / (4 - Ts)) * (t - Ts) + 1;
                    if (risk < 3)
                    {
                        N = (0.36 / (4 - Ts)) * (t - Ts) + 1;
                    }
                    chart1.Series["S5"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                    B = N * (S + 1) * (Ts / t);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t <= 5)
                {
                    N = 1.7;
                    if (risk < 3)
                    {
                        N = 1.36;
                    }
                    chart1.Series["S5"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                    B = N * (S + 1) * (Ts / t);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
            }
        }

        /// <summary>
        /// CheckedChanged fires when the button is cleared as well as when it is checked.
        /// button1_Click_1 reads the edition again from the checked button, so the drawn curves
        /// follow the checked button whichever handler ran last.
        /// </summary>
        private void radioButton1_CheckedChanged(object sender, EventArgs e)
        {
            ver = 3;
            // label9 is the edition that button2_Click exports. label3 and label5 form the blue
            // readout for the 3rd edition, and label4 and label6 the red one for the 4th.
            label9.Text = "3";
            label4.Hide();
            label6.Hide();
            label3.Show();
            label5.Show();
            button1.PerformClick();
        }

        private void radioButton2_CheckedChanged(object sender, EventArgs e)
        {
            ver = 4;
            label9.Text = "4";
            label3.Hide();
            label5.Hide();
            label4.Show();
            label6.Show();
            button1.PerformClick();
        }

        private void radioButton11_CheckedChanged(object sender, EventArgs e)
        {
            ver = 2;
            // The combined mode writes "3" to label9, so an export made while both curves are
            // shown writes the 3rd-edition points. All four readout labels are visible in this
            // mode.
            label9.Text = "3";
            label3.Show();
            label4.Show();
            label5.Show();
            label6.Show();
            button1.PerformClick();
        }

        /// <summary>
        /// The soil and risk handlers only store a code and redraw, because S0, S, T0 and Ts are
        /// recomputed in button1_Click_1 alone. The mouse readout and the export would keep the old
        /// values until that redraw runs.
        /// </summary>
        private void radioButton3_CheckedChanged(object sender, EventArgs e)
        {
            soil = 1;
            button1.PerformClick();
        }

        private void radioButton4_CheckedChanged(object sender, EventArgs e)
        {
            soil = 2;
            button1.PerformClick();
        }

        private void radioButton5_CheckedChanged(object sender, EventArgs e)
        {
            soil = 3;
            button1.PerformClick();
        }

        private void radioButton6_CheckedChanged(object sender, EventArgs e)
        {
            soil = 4;
            button1.PerformClick();
        }

        /// <summary>
        /// Risk matters only through the test risk &lt; 3, so codes 1 and 2 behave alike, as do 3
        /// and 4. That test lowers the 4th-edition factor N (1.36 instead of 1.7 at t = 4) and, on
        /// soil VI, raises S0 and S.
        /// </summary>
        private void radioButton7_CheckedChanged(object sender, EventArgs e)
        {
            risk = 1;
            button1.PerformClick();
        }

        private void radioButton8_CheckedChanged(object sender, EventArgs e)
        {
            risk = 2;
            button1.PerformClick();
        }

        private void radioButton9_CheckedChanged(object sender, EventArgs e)
        {
            risk = 3;
            button1.PerformClick();
        }

        private void radioButton10_CheckedChanged(object sender, EventArgs e)
        {
            risk = 4;
            button1.PerformClick();
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            button1.PerformClick();
        }

        private void button2_Click(object sender, EventArgs e)
        {
            period = Convert.ToDouble(label1.Text);
            step = Convert.ToDouble(label2.Text);
            // ver holds the edition to write until the export ends; the edition on show, which
            // chart1_MouseMove and button4_Click read, is put back after it.
            int shown = ver;
            ver = Convert.ToInt32(label9.Text);

            // Only editions 3 and 4 get a name. Any other value leaves name as it was, which is
            // null before the first export.
            switch (ver)
            {
                case 3:
                    switch (soil)
                    {
                        case 1:
                            switch (risk)
                            {
                                case 1:
                                    name = "3th Edition, Soil(I), Risk(Low)";
                                    break;
                                case 2:
                                    name = "3th Edition, Soil(I), Risk(Intermediate)";
                                    break;
                                case 3:
                                    name = "3th Edition, Soil(I), Risk(High)";
                                    break;
                                case 4:
                                    name = "3th Edition, Soil(I), Risk(Very High)";
                                    break;
                            }
                            break;
                        case 2:
                            switch (risk)
                            {
                                case 1:
                                    name = "3th Edition, Soil(II), Risk(Low)";
                                    break;
                                case 2:
                                    name = "3th Edition, Soil(II), Risk(Intermediate)";
                                    break;
                                case 3:
                                    name = "3th Edition, Soil(II), Risk(High)";
                                    break;
                                case 4:
                                    name = "3th Edition, Soil(II), Risk(Very High)";
                                    break;
                            }
                            break;
                        case 3:
                            switch (risk)
                            {
                                case 1:
                                    name = "3th Edition, Soil(III), Risk(Low)";
                                    break;
                                case 2:
                                    name = "3th Edition, Soil(III), Risk(Intermediate)";
                                    break;
                                case 3:
                                    name = "3th Edition, Soil(III), Risk(High)";
                                    break;
                                case 4:
                                    name = "3th Edition, Soil(III), Risk(Very High)";
                                    break;
                            }
                            break;
                        case 4:
                            switch (risk)
                            {
                                case 1:
                                    name = "3th Edition, Soil(VI), Risk(Low)";
                                    break;
                                case 2:
                                    name = "3th Edition, Soil(VI), Risk(Intermediate)";
                                    break;
                                case 3:
                                    name = "3th Edition, Soil(VI), Risk(High)";
                                    break;
                                case 4:
                                    name = "3th Edition, Soil(VI), Risk(Very High)";
                                    break;
                            }
                            break;
                    }
                    break;
                case 4:
                    switch (soil)
                    {
                        case 1:
                            switch (risk)
                            {
                                case 1:
                                    name = "4th Edition, Soil(I), Risk(Low)";
                                    break;
                                case 2:
                                    name = "4th Edition, Soil(I), Risk(Intermediate)";
                                    break;
                                case 3:
                                    name = "4th Edition, Soil(I), Risk(High)";
                                    break;
                                case 4:
                                    name = "4th Edition, Soil(I), Risk(Very High)";
                                    break;
                            }
                            break;
                        case 2:
                            switch (risk)
                            {
                                case 1:
                                    name = "4th Edition, Soil(II), Risk(Low)";
                                    break;
                                case 2:
                                    name = "4th Edition, Soil(II), Risk(Intermediate)";
                                    break;
                                case 3:
                                    name = "4th Edition, Soil(II), Risk(High)";
                                    break;
                                case 4:
                                    name = "4th Edition, Soil(II), Risk(Very High)";
                                    break;
                            }
                            break;
                        case 3:
                            switch (risk)
                            {
                                case 1:
                                    name = "4th Edition, Soil(III), Risk(Low)";
                                    break;
                                case 2:
                                    name = "4th Edition, Soil(III), Risk(Intermediate)";
                                    break;
                                case 3:
                                    name = "4th Edition, Soil(III), Risk(High)";
                                    break;
                                case 4:
                                    name = "4th Edition, Soil(III), Risk(Very High)";
                                    break;
                            }
                            break;
                        case 4:
                            switch (risk)
                            {
                                case 1:
                                    name = "4th Edition, Soil(VI), Risk(Low)";
                                    break;
                                case 2:
                                    name = "4th Edition, Soil(VI), Risk(Intermediate)";
                                    break;
                                case 3:
                                    name = "4th Edition, Soil(VI), Risk(High)";
                                    break;
                                case 4:
                                    name = "4th Edition, Soil(VI), Risk(Very High)";
                                    break;
                            }
                            break;
                    }
                    break;
            }

            // RestoreDirectory puts the process's working directory back after the dialog closes.
            // The dialog proposes name, built from edition, soil and risk, as the file name.
            saveFileDialog1.InitialDirectory = @"C:\";
            saveFileDialog1.RestoreDirectory = true ;
            saveFileDialog1.Filter = "txt files (*.txt)|*.txt";
            saveFileDialog1.FileName = name;
            if (saveFileDialog1.ShowDialog() == DialogResult.OK)
            {
                String filename = saveFileDialog1.FileName;
                FileStream fs;
                StreamWriter sw;
                // FileMode.Create replaces an existing file at that path, so a second export with
                // the same name overwrites the first.
                fs = new FileStream(filename, FileMode.Create, FileAccess.Write);
                sw = new StreamWriter(fs);

                if (ver == 3)
                {
                    // Each row is the period left-aligned in a 10-character field, a space, then
                    // the value in default double formatting. The first three rows are the corner
                    // points, for example 0, 1 / 0.15, 2.75 / 0.7, 2.75 for soil III.
                    sw.WriteLine("{0,-10} {1,0}",0,1);
                    sw.WriteLine("{0,-10} {1,0}", T0, S + 1);
                    sw.WriteLine("{0,-10} {1,0}", Ts, S + 1);

                    // The decaying tail starts one step past Ts and runs until t reaches period.
                    // The test comes before the step, so the last row is the first t that is at or
                    // above period.
                    t = Ts;
                    while (t < period)
                    {
                        t = t + step;
                        // Rounding after each addition stops floating-point drift from piling up.
                        // With step 0.01 from Ts = 0.7 and period 5, t reaches exactly 5.0 and the
                        // loop stops there, rather than at about 4.9999999 followed by one extra
                        // row near 5.01.
                        t = Math.Round(t,6);
                        sw.WriteLine("{0,-10} {1,0}", t, (S + 1) * Math.Pow((Ts / t), 0.666666666666667));
                    }
                }

                if (ver == 4)
                {
                    // The ramp rows start at t = 0 with value S0. T0 itself is then written by the
                    // line after the loop, so it appears even when step does not divide T0.
                    t = 0;
                    while (t < T0)
                    {
                        sw.WriteLine("{0,-10} {1,0}", t, S0 + (S - S0 + 1) * (t / T0));
                        t = t + step;
                        t = Math.Round(t, 6);
                    }
                    sw.WriteLine("{0,-10} {1,0}", T0, S + 1);
                    sw.WriteLine("{0,-10} {1,0}", Ts , S + 1);

                    // This segment always runs up to 4, whatever period is. If period is 4 or
                    // less, the last loop writes nothing and the file still ends at about t = 4.
                    t = Ts;
                    while (t < 4)
                    {
                        t = t + step;
                        t = Math.Round(t, 6);
                        N = (0.70 / (4 - Ts)) * (t - Ts) + 1;
                        if (risk < 3)
                        {
                            N = (0.36 / (4 - Ts)) * (t - Ts) + 1;
                        }
                        sw.WriteLine("{0,-10} {1,0}", t, N * (S + 1) * (Ts / t));
                    }

                    // Restarting at exactly 4 keeps the tail on whole multiples of step above 4,
                    // even when the previous loop ended slightly past 4.
                    t = 4;
                    while (t < period)
                    {
                        t = t + step;
                        t = Math.Round(t, 6);
                        N = 1.7; 
                        if (risk < 3)
                        {
                            N = 1.36;
                        }
                        sw.WriteLine("{0,-10} {1,0}", t, N * (S + 1) * (Ts / t));
                    }
                }

                // Closing the StreamWriter flushes its buffer and closes the FileStream under it.
                sw.Close();
            }
            ver = shown;
        }
        /// <summary>
        /// Recomputes the markers and readouts from the cursor position on every mouse move over
        /// the chart. The segment formulas are the same as in button1_Click_1, so the markers stay
        /// on the drawn curves.
        /// </summary>
        private void chart1_MouseMove(object sender, MouseEventArgs e)
        {
            // The marker series are rebuilt on each move, so each one holds only the point for the
            // current cursor position.
            chart1.Series.Remove(chart1.Series["S4"]);
            chart1.Series.Remove(chart1.Series["S5"]);

            chart1.Series.Add("S4");
            chart1.Series["S4"].Color = Color.FromArgb(0, 0, 250);
            chart1.Series["S4"].ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point;
            chart1.Series["S4"].MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle;
            chart1.Series["S4"].MarkerSize = 7;
            chart1.Series.Add("S5");
            chart1.Series["S5"].Color = Color.FromArgb(250, 0, 0);
            chart1.Series["S5"].ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point;
            chart1.Series["S5"].MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle;
            chart1.Series["S5"].MarkerSize = 7;

            // The pixel-to-period mapping assumes the plot starts 44 px from the chart's left edge
            // and that one unit of period spans 80 px. For example, e.X = 124 gives t = 1.0 and
            // e.X = 444 gives t = 5.0. The constants do not come from the axis, so they must be
            // kept in step with chart1's size and the 0 to 5 X range by hand. Dividing by 80.0
            // keeps the fraction.
            t = (e.X - 44) / 80.0;

            // A cursor left of x = 44 gives a negative t. Clamped to 0, it matches no branch, so
            // no marker is drawn and the labels keep their last values.
            if (t < 0)
            {
                t = 0;
            }

            // Rounded t goes into label8, which button1_Click_1 reads back on the next redraw to
            // put the marker at the same period.
            if (ver == 2)
            {
                if (0 < t && t < T0)
                {
                    chart1.Series["S4"].Points.AddXY(t, 1 + S * (t / T0));
                    B = 1 + S * (t / T0);
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < Ts)
                {
                    chart1.Series["S4"].Points.AddXY(t, 1 + S);
                    B = 1 + S;
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t <= 5)
                {
                    chart1.Series["S4"].Points.AddXY(t, (S + 1) * Math.Pow((Ts / t), 0.666666666666667));
                    B = (S + 1) * Math.Pow((Ts / t), 0.666666666666667);
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }

                if (0 < t && t < T0)
                {
                    chart1.Series["S5"].Points.AddXY(t, S0 + (S - S0 + 1) * (t / T0));
                    B = S0 + (S - S0 + 1) * (t / T0);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < Ts)
                {
                    chart1.Series["S5"].Points.AddXY(t, 1 + S);
                    B = 1 + S;
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < 4)
                {
                    N = (0.70 / (4 - Ts)) * (t - Ts) + 1;
                    if (risk < 3)
                    {
                        N = (0.36 / (4 - Ts)) * (t - Ts) + 1;
                    }
                    chart1.Series["S5"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                    B = N * (S + 1) * (Ts / t);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t <= 5)
                {
                    N = 1.7;
                    if (risk < 3)
                    {
                        N = 1.36;
                    }
                    chart1.Series["S5"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                    B = N * (S + 1) * (Ts / t);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
            }
            if (ver == 3)
            {
                if (0 < t && t < T0)
                {
                    chart1.Series["S4"].Points.AddXY(t, 1 + S * (t / T0));
                    B = 1 + S * (t / T0);
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < Ts)
                {
                    chart1.Series["S4"].Points.AddXY(t, 1 + S);
                    B = 1 + S;
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t <= 5)
                {
                    chart1.Series["S4"].Points.AddXY(t, (S + 1) * Math.Pow((Ts / t), 0.666666666666667));
                    B = (S + 1) * Math.Pow((Ts / t), 0.666666666666667);
                    label5.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
            }
            if (ver == 4)
            {

                if (0 < t && t < T0)
                {
                    chart1.Series["S5"].Points.AddXY(t, S0 + (S - S0 + 1) * (t / T0));
                    B = S0 + (S - S0 + 1) * (t / T0);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < Ts)
                {
                    chart1.Series["S5"].Points.AddXY(t, 1 + S);
                    B = 1 + S;
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t < 4)
                {
                    N = (0.70 / (4 - Ts)) * (t - Ts) + 1;
                    if (risk < 3)
                    {
                        N = (0.36 / (4 - Ts)) * (t - Ts) + 1;
                    }
                    chart1.Series["S5"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                    B = N * (S + 1) * (Ts / t);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
                else if (0 < t && t <= 5)
                {
                    N = 1.7;
                    if (risk < 3)
                    {
                        N = 1.36;
                    }
                    chart1.Series["S5"].Points.AddXY(t, N * (S + 1) * (Ts / t));
                    B = N * (S + 1) * (Ts / t);
                    label6.Text = Convert.ToString(Math.Round(B, 3));
                    label8.Text = Convert.ToString(Math.Round(t, 2));
                }
            }
        }

        /// <summary>
        /// Form3 opens modally with this form as owner, so Form1 takes no input until it closes.
        /// </summary>
        private void button3_Click(object sender, EventArgs e)
        {
            Form3 show = new Form3();
            show.ShowDialog(this);
        }

        /// <summary>
        /// Form2 opens modally. Its radioButton2 is checked beforehand only when the 4th edition
        /// alone is shown; otherwise Form2 keeps its own initial state.
        /// </summary>
        private void button4_Click(object sender, EventArgs e)
        {
            Form2 show = new Form2();
            if (ver == 4)
            {
                show.radioButton2.Checked = true;
            }
            show.ShowDialog(this);
        }
    }
}
