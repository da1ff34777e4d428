namespace SmartDeviceProject2
{
    /// <summary>
    /// Values shared across the program; Form1_Load keeps the stored Time setting here.
    /// </summary>
    public static class Globalis
    {
        public static string Time;
    }
}
