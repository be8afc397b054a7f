/*
 * Declares a single enumeration with three named choices.
 */
namespace lanraLio
{
    /// <summary>
    /// No explicit values, so members are 0, 1 and 2 in declared order.
    /// </summary>
    public enum TongSA위탁진료 { 전체, 위탁진료만, 위탁진료제외 }
}
