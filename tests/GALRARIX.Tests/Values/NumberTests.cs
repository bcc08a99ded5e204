/*
 * Checks the number container and its external controller: which requests raise ValueChanged, and
 * how set and change requests are held to the container's lower and upper limits.
 */
using System.Collections.Generic;
using GALRARIX.NumberComponents;
using Xunit;

namespace GALRARIX.Tests.Values
{
    public class NumberTests
    {
        /// <summary>
        /// Returns a list that the controller's ValueChanged events fill with empty for an empty
        /// value and the number otherwise.
        /// </summary>
        private static List<string> Watch(NumberContainer.ExternalController Controller)
        {
            var oSeen = new List<string>();
            Controller.ValueChanged += (s, e) => oSeen.Add(s.IsEmpty ? "empty" : s.Value.ToString());
            return oSeen;
        }

        [Fact]
        public void ClearAndChangeRaiseValueChangedOnlyOnARealChange()
        {
            var oNumber = new NumberContainer(0, 99, 5);
            NumberContainer.ExternalController oController = oNumber.GetExternalController();
            List<string> oSeen = Watch(oController);

            // Setting 5 on a value already 5, the second clear, ChangeValue(0) and setting Value
            // to 3 again all raise nothing.
            oController.SetValue(5);
            oController.ClearValue();
            oController.ClearValue();
            Assert.True(oController.IsEmpty);
            // A change of an empty value starts from 0.
            oController.ChangeValue(3);
            oController.ChangeValue(0);
            // Writing Value directly on the container also reaches the controller's ValueChanged,
            // as the final 4 shows.
            oNumber.Value = 3;
            oNumber.Value = 4;

            Assert.Equal(new[] { "empty", "3", "4" }, oSeen);
        }

        /// <summary>
        /// With limits 1 and 99, 98 plus 5 stops at 99 and 2 minus 5 stops at 1; SetValue of 598 or
        /// -498 is held to the same limit.
        /// </summary>
        [Theory]
        [InlineData(98, 5, 99)]
        [InlineData(2, -5, 1)]
        public void ControllerChangesStayWithinTheLimits(long Start, long Change, long Expected)
        {
            var oNumber = new NumberContainer(1, 99, Start);
            NumberContainer.ExternalController oController = oNumber.GetExternalController();
            oController.ChangeValue(Change);
            Assert.Equal(Expected, oNumber.Value);
            oController.SetValue(Start + Change * 100);
            Assert.Equal(Expected, oNumber.Value);
        }
    }
}
