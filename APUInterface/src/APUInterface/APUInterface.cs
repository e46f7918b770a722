using System;
using System.IO;
using System.IO.Ports;
using System.Resources;
using System.Windows.Forms;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Threading;

namespace APUInterface
{
	/// <summary>
	/// Wraps one serial link to the unit. Every exchange is a text line out and a read up to the
	/// "\r\n&gt;" prompt, and at most one exchange runs at a time through the shared SerialPort and
	/// DataBuffer.
	/// </summary>
	public class APUInterface
	{

		#region Const declarations
		public const string CMD_Version = "VERSION";
		public const string CMD_LeadLen = "LEADLEN";
		public const string CMD_CableLen = "CABLELEN";
		public const string CMD_CenterPoints = "CPN";
		public const string CMD_CenterPointMap = "CPNMAP";
		public const string CMD_FaultThreshold = "FAULT";
		public const string CMD_DefLaser = "DEFAULTLASERCURRENT";
		public const string CMD_Laser_I = "LASERPWR";
		public const string CMD_NodeSpacing = "NODESPACE";
		public const string CMD_Sweep = "CONFIG";
		public const string CMD_Scan = "SCAN";
		public const string CMD_Time = "TIME";
		public const string CMD_Date = "DATE";
		/// <summary>
		/// Every reply ends with this prompt. Reads use it as the end-of-reply marker, so a reply
		/// that never sends it ends in a read timeout.
		/// </summary>
		public const string CMD_Prompt = "\r\n>";
		private const string CMD_ResetFactory = "RESETFACTORY";
		private const string ExpectedResetFactoryResponse = "Settings reset to factory values.";
		private const string CMD_Reboot = "REBOOT";
		private const string LastExpectedRebootResponse = "Initializing...";
		#endregion

		public string VersionString
		{
			get { return APU_Info.DSPVersion.ToString(); }
		}

		#region VARIABLES
		public TS_APUinfo APU_Info;
		public SerialPort SerialPort;
		public string DataBuffer;
		#endregion

		#region Construction
		/// <summary>
		/// The port is configured but not opened here. APU_Info.COM_port must be set before Connect
		/// is called.
		/// </summary>
		public APUInterface()
		{
			//open the comm. port
			CommPortInitialize();
            APU_Info = new TS_APUinfo();
        }
		#endregion

		#region Connection with probe
		/// <summary>
		/// Makes up to 4 open attempts. Only an IOException is retried, after 500 ms each, so a
		/// busy port costs about 2 s at most. Any other exception stops at once and returns false.
		/// </summary>
		public bool Connect()
		{
			bool bRetVal = false;

            SerialPort.PortName = APU_Info.COM_port;
            for (int i = 0; i < 4; i++)
            {
                try
                {
                    SerialPort.Open();
                    bRetVal = true;
                }
                catch(IOException)
                {
                    // COM port is busy, maybe the probe is still rebooting
                    Thread.Sleep(500);
                    continue;
                }
				catch(Exception)
				{
                    // Caller will retry with a different port or present an error to the user
				}
                break;
            }

			return bRetVal;
		}

		public void Disconnect()
		{
			try
			{
				if (SerialPort.IsOpen)
				{
					SerialPort.Close();
				}
			}
			catch (System.IO.IOException e)
			{

				System.Windows.Forms.MessageBox.Show("Error closing COM port: \r\n" + e.ToString(), "Error Closing COM port", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);
			}
		}
		#endregion

		#region COM_SendCommand()
		/// <summary>
		/// A null or empty data string makes a query sent as "?CMD". Otherwise it is a write sent
		/// as "CMD=data". A failed query is swallowed and returns 0 with DataBuffer left empty, and
		/// callers treat that as "no answer". A failed write throws, wrapping the cause.
		/// </summary>
		private int COM_SendCommand(string command, string data, string err_msg)
		{
			DataBuffer = string.Empty;
			if (string.IsNullOrEmpty(data))
			{
				//GET
				command = "?" + command;
				err_msg = "Failed to get " + err_msg + ": ";
			}
			else
			{
				//PUT
				command = command + "=" + data;
				err_msg = "Failed to set " + err_msg + ": ";
			}

			//PROTECT FROM DEVICE NOT RESPONSE properly
			try
			{
				//get rid of any old data transfer
				SerialPort.DiscardInBuffer();
				// Stale bytes from an earlier exchange would otherwise be read as part of this
				// reply.
				SerialPort.DiscardOutBuffer();

				SerialPort.WriteLine(command);
				// ReadTo drops the delimiter, so it is added back. A successful reply is therefore
				// never shorter than the prompt.
				DataBuffer = SerialPort.ReadTo(CMD_Prompt);
				//the above read strips the CMD_Prompt, but I want it back in the response
				DataBuffer += CMD_Prompt;
			}
			catch (Exception err)
			{

				if (!string.IsNullOrEmpty(data))
				{
					throw new Exception(err_msg + "The APU does not respond (2).", err);
				}
			}

			// A value above 0 means a full reply up to the prompt arrived.
			return DataBuffer.Length;
		}
		#endregion

		#region CommPortInitialize function
		internal void CommPortInitialize()
		{
			ResourceManager rm = new ResourceManager(typeof(APUInterface));

			SerialPort = new SerialPort();

			// Default communications Properties
			SerialPort.BaudRate = 115200;
			SerialPort.Parity = System.IO.Ports.Parity.None;
			SerialPort.DataBits = 8;
			SerialPort.StopBits = System.IO.Ports.StopBits.One;
			SerialPort.PortName = "COM1";
			SerialPort.NewLine = "\r\n";
			// Must hold a whole reply, since ReadTo scans the buffered input for the prompt.
			SerialPort.ReadBufferSize = 24800;

            // set read/write timeouts
            SerialPort.WriteTimeout = 500;
			// Normal commands get 500 ms to reach the prompt. ResetFactory raises this for its
			// slower commands.
			SerialPort.ReadTimeout = 500;
		}
		#endregion

		public string GetStringProperty(string commandName)
		{
			if (COM_SendCommand(commandName, "", commandName) > 0)
			{
				return DataBuffer.ToString();
			}
			else
			{
				return "";
			}
		}

		#region Cleanup()
		public void CleanUp()
		{
			// Cleanup usable resources
			Disconnect();
		}
		#endregion

		#region ReadData()
		/// <summary>
		/// Returns 0 on any read error or timeout, so 0 cannot be told apart from "nothing
		/// available".
		/// </summary>
		public int ReadData(byte[] indata, int start, int length)
		{
			int bytesRead = 0;
			try
			{
				bytesRead = SerialPort.Read(indata, start, length);
			}
			catch (Exception err)
			{

			}

			return bytesRead;
		}
		#endregion

		/// <summary>
		/// Splits the input looking for the first number anywhere in the input data.
		/// </summary>
		/// <param name="input">The input string may(MUST) contain a number
		/// somewhere in the data</param>
		/// <returns>The number found, or 0 if none was found</returns>
		public int MixedString_ToInt(string input)
		{
			int next_index = -1;

			return MixedString_ToInt(input, ref next_index);
		}


		/// <summary>
		/// Parses the first signed integer in input and sets next_index just past its last digit.
		/// For "x-5,7" it returns -5 with next_index 3. With no digits after the first digit or
		/// sign, it returns 0 with next_index -1. A lone sign such as "a-b" also gives 0. A value
		/// outside the Int32 range throws.
		/// </summary>
		public int MixedString_ToInt(string input, ref int next_index)
		{
			int cur_idx = 0;
			// consume chars until we find a digit
			for (; cur_idx < input.Length; cur_idx++)
			{
				if (Char.IsDigit(input, cur_idx) ||
                    (input[cur_idx] == '-') ||
                    (input[cur_idx] == '+'))
					break;
			}
			// record number start location
			int num_start = cur_idx;
			// a leading sign belongs to the number
			if (cur_idx < input.Length && (input[cur_idx] == '-' || input[cur_idx] == '+'))
				cur_idx++;
			int digits_start = cur_idx;
			// now consume chars until we find a space or non-digit
			for (; cur_idx < input.Length; cur_idx++)
			{
				if(!Char.IsDigit(input,cur_idx))
					break;
			}
			// if we reached the end of the string indicates we didnt find a number
			if (cur_idx == digits_start)
			{
				next_index = -1;
				return 0;
			}
			// otherwise we have a valid number from [num_start,cur_idx)
			// so we update the index to cur_idx so next_index actually points
			// to a valid index in that we have consumed that number from the
			// input already(so by passing next_index we are guarenteed to
			// find the next number after the one we just found).
			next_index = cur_idx;
			// now convert and return the found number
			input = input.Substring(num_start, cur_idx - num_start);
			return Convert.ToInt32(input);
		}

		/// <summary>
		/// Reads successive numbers from the input into the output array
		/// </summary>
		/// <param name="data">Input data in the form of "#,#,#...,#"</param>
		/// <param name="a_output">Output array, filled from index 0</param>
		public int MISC_Str2IntArray(string data, ref int[] a_output)
		{
			int cur_val;
			int idx = 0;
			int index = 0;
			// first read is done out of the loop so that
			// when we call it we pass correct index value as 0
			cur_val = MixedString_ToInt(data, ref idx);
			while (idx >= 0 && index < a_output.Length)
			{
				a_output[index] = cur_val;
				// make sure data starts at new number rather than
				// potentially stoping in previous number again
				index++;
				// idx is relative to the current remainder, so the string is cut rather than
				// keeping an absolute offset.
				data = data.Substring(idx);
				// now grab the next number
				cur_val = MixedString_ToInt(data, ref idx);
			}
			return index;
		}

		/// <summary>
		/// Get the substring of source delimited by the start delimiter and end delimiter
		/// Returns true if the delimiter substrings are found and the substring is non-empty
		///  </summary>
		public bool GetDelimitedSubstring(string source, string substringStartDelim, string substringEndDelim, out string substring)
		{
			int substringStart = source.IndexOf(substringStartDelim);
			if (substringStart < 0 || substringStart > source.Length)
			{
				substring = "";
				return false;
			}

			substringStart += substringStartDelim.Length;
			int substringEnd = source.IndexOf(substringEndDelim, substringStart);
			// An empty result also fails, because the end then equals the start.
			if (substringEnd <= substringStart || substringEnd > source.Length)
			{
				substring = "";
				return false;
			}

			substring = source.Substring(substringStart, substringEnd - substringStart);
			return true;
		}		
		/// <summary>
		/// When called, this function asks for the APU information and the 
		///  DataBuffer will contain a string with all the APU info when done.
		/// </summary>
		/// <returns></returns>
		public bool APU_GetVersion()
		{
			int idx;
			int eidx;
			int num_chars;
			bool bRetVal = false;

			//Our interface specifically needs a try block to
			//fend off an underlying logic problem that causes
			//indexing out of range exception.
			try
			{
				if (COM_SendCommand(CMD_Version, "", "APU version") > 0)
				{
					string tmp = DataBuffer;

					APU_Info.SerialNumber = "Unknown";
					APU_Info.DSPVersion = new System.Version();
					APU_Info.XLINXVersion = "Unknown";
					APU_Info.ManufDate = "Unknown";

					//Serial number only appears if manufacturing is complete
					idx = tmp.IndexOf("S/N:");
					eidx = tmp.IndexOf(", Mfg:");
					// Skips "S/N:" plus one space. The same holds for "Mfg:" below.
					idx += 5;
					num_chars = eidx - idx;
					APU_Info.SerialNumber = tmp.Substring(idx, num_chars);
					tmp = tmp.Substring(eidx);

					//Manufacturing date always appears after serial number
					idx = tmp.IndexOf("Mfg:");
					eidx = tmp.IndexOf("\r\n");
					idx += 5;
					num_chars = eidx - idx;
					APU_Info.ManufDate = tmp.Substring(idx, num_chars);
					tmp = tmp.Substring(eidx);

                    //Model name, if present
                    idx = tmp.IndexOf("FD5");
                    if (idx >= 0)
                    {
                        eidx = tmp.IndexOf(" ", idx);
                        APU_Info.Model = tmp.Substring(idx, eidx - idx);
                    }

                    //Determining APU version always appears after manufacturing date
					idx = tmp.IndexOf(" v");
					eidx = tmp.IndexOf(",");
					idx += 2;
					num_chars = eidx - idx;
					// An unparsable version is ignored, and DSPVersion stays the 0.0 set above.
					try
					{
						APU_Info.DSPVersion = new System.Version(tmp.Substring(idx, num_chars));
					}
					catch (Exception err)
					{
					
					}
					tmp = tmp.Substring(eidx);

                    try
                    {
                        idx = tmp.IndexOf(",");
                        eidx = tmp.IndexOf("Zones");
                        idx++;
                        num_chars = eidx - idx;
                        APU_Info.ZoneCount = tmp.Substring(idx, num_chars).Trim();
                        tmp = tmp.Substring(eidx);
                    }
                    catch
                    {
                        // Used when the reply has no "Zones" text after the version.
                        APU_Info.ZoneCount = "25";
                    }

					//Determining FPGA date always appears after XLINX version
					idx = tmp.IndexOf("FPGA Date:");
					eidx = tmp.IndexOf("Ver:");
					// Skips the 10 characters of "FPGA Date:".
					idx += 10;
					num_chars = eidx - idx;
					APU_Info.XLINXVersion = tmp.Substring(idx, num_chars).Trim();

					bRetVal = true;
				}
			}
			catch (Exception err)
			{
				bRetVal = false;
			}

			return bRetVal;
		}

		#region WaitForPrompt()
		public bool WaitForPrompt()
		{
			try
			{
				SerialPort.ReadTo(CMD_Prompt);
				return true;
			}
			catch
			{
			}
			return false;
		}
		#endregion
		#region Get command function
		public int GetAPULeadLength()
		{
			if (COM_SendCommand(CMD_LeadLen, "", "Lead Length") > 0)
			{
				//Send the response to MixedString_ToInt() function
				return MixedString_ToInt(DataBuffer);
			}
			else
			{
				// This getter returns -1 when there is no reply. The other numeric getters return
				// 0.
				return -1;
			}
		}
		public void PutAPULeadLength(int length)
		{
			COM_SendCommand(CMD_LeadLen, length.ToString(), "Lead Length");
		}
		#endregion
		#region Get Cable Length function
		public int GetAPUCableLength()
		{
			if (COM_SendCommand(CMD_CableLen, "", "Cable Length") > 0)
			{
				//Send the response to MixedString_ToInt() function
				return MixedString_ToInt(DataBuffer);
			}
			else
			{
				return 0;
			}
		}

		public void PutAPUCableLength(int length)
		{
			COM_SendCommand(CMD_CableLen, length.ToString(), "Cable Length");
		}
		#endregion
		#region Get APU Peaks Function
		public int GetAPUPeaks(ref int[] peaks)
		{
            if (COM_SendCommand(CMD_CenterPoints, "", "Center points") > 0)
			{
                return MISC_Str2IntArray(DataBuffer, ref peaks);
			}
			else
			{
                return 0;
			}
		}

		/// <summary>
		/// Gets the number and locations+values of APU status flags
		/// </summary>
		///<returns> Count of status flags populated in the argument</returns>
		public int GetAPUStatus(ref int[] status)
		{
            if (COM_SendCommand("APUSTATUS", "", "APU Status") > 0)
            {
                return MISC_Str2IntArray(DataBuffer, ref status);
            }
            else
            {
                return 0;
            }
		}
		#endregion
		#region Put APU Peaks fucntion
		/// <summary>
		/// Writes the first numbPeaks entries as " a, b, c". numbPeaks must not exceed
		/// peaks.Length.
		/// </summary>
		public void PutAPUPeaks(int numbPeaks, int[] peaks)
		{
			string commandValue = "";

			for (int i = 0; i < numbPeaks; i++)
			{
				commandValue += " " + peaks[i]; 
                if (i < numbPeaks - 1)
                {
                    commandValue += ",";
                }
            }

			COM_SendCommand(CMD_CenterPoints, commandValue, "Center points");
		}
		#endregion
		#region Remapped CPN points function
		#region Get_CPNmap
		public int GetCPNmap(int[] re_mapped_cpns)
		{
            if (COM_SendCommand(CMD_CenterPointMap, "", CMD_CenterPointMap) > 0)
			{
                return MISC_Str2IntArray(DataBuffer, ref re_mapped_cpns);
			}
			else
			{
                return 0;
			}
		}
		#endregion
		#region Put_CPNmap
		public void PutCPNmap(int[] re_mapped_cpns)
		{
			int cpn_cnt = re_mapped_cpns.Length;
			string commandValue = "";

			if (cpn_cnt < 3)
			{
				throw (new Exception("PutCPNmap(): Invalid input, this function needs at least 3 centerpoints."));
			}

            // We can't set zone 0's centerpoint via the remapping function
			for (int i = 1; i < cpn_cnt - 1; i++)
			{
				commandValue = string.Format("{0} {1}", i, re_mapped_cpns[i]);
                COM_SendCommand(CMD_CenterPointMap, commandValue, CMD_CenterPointMap);
			}
		}
		#endregion
		#endregion
		#region Get_DefLaser Function
		public int GetDefLaser()
		{
			if (COM_SendCommand(CMD_DefLaser, "", "Default Laser Current") > 0)
			{
				//Send the response to MixedString_ToInt() function
				return MixedString_ToInt(DataBuffer);
			}
			else
			{
				return 0;
			}
		}
		#endregion
		#region Put_DefLaser Function
		public void PutDefLaser(int val)
		{
			COM_SendCommand(CMD_DefLaser, val.ToString(), "Default Laser Current");
		}
		#endregion

		#region Get_Laser_Current(I)
		public double GetLaserCurrent()
		{
			if (COM_SendCommand(CMD_Laser_I, "", "Laser Current") > 0)
			{
                string laserValue;
                if (GetDelimitedSubstring(DataBuffer, "Laser Current[mA]\t", "\r\n", out laserValue))
                {
                    double laser_I;
                    // No sign is allowed, so a negative reading fails to parse and yields 0, the
                    // same as no reply.
                    NumberStyles parseStyle = NumberStyles.AllowLeadingWhite | NumberStyles.AllowTrailingWhite | NumberStyles.AllowDecimalPoint;
                    if (double.TryParse(laserValue, parseStyle, CultureInfo.InvariantCulture, out laser_I))
                    {
                        return laser_I;
                    }
                }
				return 0;
			}
			else
			{
				return 0;
			}
		}
		#endregion

		#region GetNodeSpacing()
		public int GetAPUNodeSpacing()
		{
			if (COM_SendCommand(CMD_NodeSpacing, "", "Node spacing") > 0)
			{
				//Send the response to MixedString_ToInt() function
				return MixedString_ToInt(DataBuffer);
			}
			else
			{
				return 0;
			}
		}
		#endregion
	    #region GetAPUFaultThreshold()
		public int GetAPUFaultThreshold()
		{
			if (COM_SendCommand(CMD_FaultThreshold, "", "Fault Threshold") > 0)
			{
				//Send the repose to MixedString_ToInt() function
				return MixedString_ToInt(DataBuffer);
			}
			else
			{
				return 0;
			}
		}
		#endregion
		#region PutAPUFaultThreshold()
		public void PutAPUFaultThreshold(int fault)
		{
			COM_SendCommand(CMD_FaultThreshold, fault.ToString(), "Fault Threshold");
		}
		#endregion

        public DateTime GetAPUDateTime()
        {
            string dateString = GetStringProperty(CMD_Date);
            // The unit reports MM/dd/yy, and the two-digit year is taken as 20yy, so "DATE =
            // 03/14/24" becomes 14 March 2024.
            Regex dateRegex = new Regex(@"DATE = (\d{2})/(\d{2})/(\d{2})");
            Match dateMatch = dateRegex.Match(dateString);
            GroupCollection dateGroups = dateMatch.Groups;
            if (!dateMatch.Success || dateGroups == null || dateGroups.Count != 4)
            {
                return DateTime.MinValue;
            }

            int month = int.Parse(dateGroups[1].Value);
            int day = int.Parse(dateGroups[2].Value);
            int year = int.Parse(dateGroups[3].Value) + 2000;


            string timeString = GetStringProperty(CMD_Time);
            Regex timeRegex = new Regex(@"TIME = (\d{2}):(\d{2})");
            Match timeMatch = timeRegex.Match(timeString);
            GroupCollection timeGroups = timeMatch.Groups;
            if (!timeMatch.Success || timeGroups == null || timeGroups.Count != 3)
            {
                return DateTime.MinValue;
            }

            int hour = int.Parse(timeGroups[1].Value);
            int minute = int.Parse(timeGroups[2].Value);

            // Seconds are not reported and are set to 0. An impossible date or time gives MinValue
            // instead of throwing.
            try
            {
                return new DateTime(year, month, day, hour, minute, 0);
            }
            catch (Exception)
            {
            }

            return DateTime.MinValue;
        }

        public void PutAPUDateTime(DateTime dateTime)
        {
            // Send date
            string dateCmdValue = String.Format("{0:MM/dd/yy}", dateTime);
            COM_SendCommand(CMD_Date, dateCmdValue, "Date");

            // Send time
            string timeCmdValue = String.Format("{0:HH:mm}", dateTime);
            COM_SendCommand(CMD_Time, timeCmdValue, "Time");
        }

        /// <summary>
        /// Sends a command to the APU w/ <CR><LF>
        /// terminated properly
        /// </summary>
        /// <param name="cmd">cmd to send w/o any appends</param>
        public void CMD_TxSimple(string cmd)
        {
            try
            {
                // Flush the buffers
                SerialPort.DiscardInBuffer();
                SerialPort.DiscardOutBuffer();

                // Send the command
                SerialPort.Write(cmd + "\r\n");
            }
            catch (Exception err)
            {
                throw err;
            }
        }

        /// <summary>
        /// Needs 8 s for the reset reply and 6 s per reply during reboot. The reboot loop reads
        /// prompt-ended chunks until "Initializing..." appears, and a timeout throws
        /// TimeoutException. The original read timeout is restored even on failure.
        /// </summary>
        public void ResetFactory()
        {
            SerialPort.DiscardInBuffer();
            int timeRemember = SerialPort.ReadTimeout;
            try
            {
                SerialPort.ReadTimeout = 8000;
                SerialPort.WriteLine(CMD_ResetFactory);
                string response = SerialPort.ReadTo(CMD_Prompt);
                if (!response.Contains(ExpectedResetFactoryResponse))
                {
                    throw new InvalidDataException("Unexpected reset factory response: " + response);
                }

                SerialPort.ReadTimeout = 6000;
                SerialPort.WriteLine(CMD_Reboot);
                response = string.Empty;
                while (!response.Contains(LastExpectedRebootResponse))
                {
                    response = SerialPort.ReadTo(CMD_Prompt);
                }
            }
            finally
            {
                SerialPort.ReadTimeout = timeRemember;
            }
        }
    }
}
