namespace GALRARIX.LED
{
    /// <summary>The ways an LED control draws its digits.</summary>
    public enum LEDTypeEnum
    {
        Segments = 0,
        SegmentsThicker = 1,
        Dots59 = 2
    }
}
