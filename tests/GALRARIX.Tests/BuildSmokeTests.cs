using Xunit;

namespace GALRARIX.Tests
{
    public class BuildSmokeTests
    {
        [Fact]
        public void LibraryLoads()
        {
            Assert.NotNull(System.Reflection.Assembly.Load("GALRARIX"));
        }
    }
}
