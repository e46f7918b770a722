/*
 * Builds 77-byte frames by hand and checks how Spec2Data decodes them. It also checks how
 * RealtimeAcousticPowerQueue turns a run of them into graph rows.
 */
using System;
using CALBETOR.SPIDeR.Common;
using Xunit;

namespace Suite.Tests
{
    public class CommonTests
    {
        /// <summary>
        /// Bytes 0 to 59 hold the bins, and 62 and 63 the two excess gains. Bytes 67, 69, 72 and 74
        /// hold 16-bit integrator 1, integrator 2, status and zone, in the byte order BitConverter
        /// uses on the host.
        /// </summary>
        private static byte[] Frame(byte bin, ushort status, ushort integrator1, ushort integrator2, ushort zone)
        {
            var frame = new byte[77];
            for (int i = 0; i < 60; i++) frame[i] = bin;
            frame[62] = 7;
            frame[63] = 9;
            BitConverter.GetBytes(integrator1).CopyTo(frame, 67);
            BitConverter.GetBytes(integrator2).CopyTo(frame, 69);
            BitConverter.GetBytes(status).CopyTo(frame, 72);
            BitConverter.GetBytes(zone).CopyTo(frame, 74);
            return frame;
        }

        [Fact]
        public void Spec2DataDecodesAFrame()
        {
            // Event1 (bit 0), Alarm2 (bit 5), Relay (bit 10) and Fault (bit 11).
            var data = new Spec2Data(Frame(10, 0x0C21, 1234, 4321, 4));

            // Sixty bins of 10 sum to 600.
            Assert.Equal(600, data.CalculateAcousticPower());
            Assert.True(data.Event1);
            Assert.False(data.Event2);
            Assert.False(data.Alarm1);
            Assert.True(data.Alarm2);
            Assert.True(data.SystemAlarmRelay);
            Assert.True(data.Fault);
            Assert.False(data.SystemTamper);
            Assert.Equal(1234, data.Integrator1);
            Assert.Equal(4321, data.Integrator2);
            // The zone stored as 4 reads back as 5.
            Assert.Equal(5, data.ZoneIndex);
            Assert.Equal(7, data.ExcessGain1);
            Assert.Equal(9, data.ExcessGain2);
        }

        [Fact]
        public void Spec2DataRejectsOtherLengths()
        {
            Assert.Throws<ArgumentException>(() => new Spec2Data(new byte[76]));
            Assert.Throws<ArgumentNullException>(() => new Spec2Data(null));
        }

        [Fact]
        public void PowerQueueFillsTheGraphValues()
        {
            // A capacity of 3 gives three columns per row.
            var queue = new RealtimeAcousticPowerQueue(3);
            var yValues = queue.GenerateEmptyDratalinYValues();
            Assert.Equal(-600, yValues[0, 0]);

            queue.Enqueue(new Spec2Data(Frame(1, 0x0010, 0, 0, 0)));   // Alarm1
            queue.Enqueue(new Spec2Data(Frame(2, 0x0002, 0, 0, 0)));   // Event2
            queue.UpdateDratalinYValues(yValues);

            // Oldest sample first: the pre-filled zero, then the two frames.
            Assert.Equal(new double[] { 0, 60, 120 }, Row(yValues, 0));
            // Flag rows hold -600 when clear, and 15240 less 600 per row index when set. So Alarm1
            // in row 1 gives 14640 and Event2 in row 4 gives 12840. Row 0 carries the power, 60
            // per unit of bin value.
            Assert.Equal(new double[] { -600, 15240 - 600, -600 }, Row(yValues, 1));
            Assert.Equal(new double[] { -600, -600, 15240 - 4 * 600 }, Row(yValues, 4));
            Assert.Equal(new double[] { -600, -600, -600 }, Row(yValues, 2));
        }

        private static double[] Row(double[,] values, int row)
        {
            var result = new double[values.GetLength(1)];
            for (int i = 0; i < result.Length; i++) result[i] = values[row, i];
            return result;
        }
    }
}
