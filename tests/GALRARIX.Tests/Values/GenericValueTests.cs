/*
 * Tests the generic value building blocks. It covers a dependent value recomputed through its
 * UpdateNeeded handler, a watcher that mirrors a source until disposed, a selector that applies
 * the option for the current key, and a string passthrough that follows whichever source it is
 * given. Each test records the events raised and checks that repeating the same data raises
 * nothing.
 */
using System.Collections.Generic;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.StringComponents;
using Xunit;

namespace GALRARIX.Tests.Values
{
    public class GenericValueTests
    {
        private enum Key { A, B, C }

        [Fact]
        public void DependentValueRaisesDataChangedOnlyWhenTheUpdateChangesIt()
        {
            bool Input = false;
            var oValue = new DependentSingleValueGeneric<bool>();
            // Update calls this handler, which writes the current Input into the value; the value
            // starts false, so the first Update with Input false raises nothing.
            oValue.UpdateNeeded += s => s.Value = Input;
            ReadOnlyGeneric<bool> oView = oValue.AsReadOnly();
            var oSeen = new List<bool>();
            // The sender is expected to be the same read-only view the handler was added to.
            oView.DataChanged += (s, d) => { Assert.Same(oView, s); oSeen.Add(d); };

            oValue.Update();
            Input = true;
            oValue.Update();
            // A repeat Update with unchanged Input raises nothing, so only one true is recorded.
            oValue.Update();

            Assert.Equal(new[] { true }, oSeen);
            Assert.True(oView.Data);
        }

        [Fact]
        public void WatcherStartsWithTheSourceDataAndLetsGoOnDispose()
        {
            var oValue = new StringValue("first");
            var oWatcher = new SourceGenericWatcher<string>();
            var oSeen = new List<string>();
            oWatcher.DataChanged += (s, d) => oSeen.Add(d);

            // Setting the source is expected to raise at once with the source's current text,
            // first.
            oWatcher.Source = oValue.AsReadOnly();
            oValue.Value = "second";
            // After Dispose the watcher no longer follows the source, so third is never seen.
            oWatcher.Dispose();
            oValue.Value = "third";

            Assert.Equal(new[] { "first", "second" }, oSeen);
        }

        [Fact]
        public void SelectorAppliesTheCurrentKeyAtOnceAndFollowsItsChanges()
        {
            var oKey = new EnumValueGeneric<Key>(Key.B);
            var oSet = new List<string>();
            var oChanged = new List<string>();
            // The action gets the option of each key that becomes current; CurrentChanged is
            // expected to see the same sequence.
            var oSelector = new SourceSelector<Key, string>(o => oSet.Add(o));
            oSelector.CurrentChanged += o => oChanged.Add(o);
            oSelector.CreateSource(Key.A, "option A");
            oSelector.CreateSource(Key.B, "option B");

            // Linking the key source applies option B at once, and a key change to A applies
            // option A; after Dispose the key's return to B is ignored and A stays current.
            oSelector.CurrentSourceSource = oKey.AsReadOnly();
            Assert.Equal(Key.B, oSelector.CurrentSource);
            oKey.Value = Key.A;
            Assert.Equal(Key.A, oSelector.CurrentSource);
            oSelector.Dispose();
            oKey.Value = Key.B;

            Assert.Equal(new[] { "option B", "option A" }, oSet);
            Assert.Equal(oSet, oChanged);
            Assert.Equal(Key.A, oSelector.CurrentSource);
        }

        [Fact]
        public void PassthroughFollowsItsSourceAndRaisesOnlyOnNewText()
        {
            var oFirst = new StringValue("1:00");
            var oSecond = new StringValue("1:00");
            var oPassthrough = new StringPassthrough();
            var oSeen = new List<string>();
            oPassthrough.DataChanged += (s, d) => oSeen.Add(d);

            oPassthrough.Source = oFirst.AsReadOnly();
            // The second source also holds 1:00, so switching raises nothing; from here changes of
            // the first source are no longer followed, and a null source gives empty text.
            oPassthrough.Source = oSecond;
            oFirst.Value = "0:59";
            oSecond.Value = "12:30";
            oPassthrough.Source = null;

            Assert.Equal(new[] { "1:00", "12:30", "" }, oSeen);
        }
    }
}
