// Stand-in for SuperWebSocket / SuperSocket.SocketBase, which NuGet does not serve here: only the
// members MilaTor calls. The RFC 6455 server itself is websocket-sharp's (WebSocketSharp-netstandard);
// this assembly hands each session's open, text frame, binary frame and close on to the events.
using System;
using System.Net;
using SuperSocket.SocketBase;
using SuperSocket.SocketBase.Config;

namespace SuperSocket.SocketBase
{
    public enum SocketMode
    {
        Tcp,
        Udp
    }

    public enum CloseReason
    {
        Unknown,
        ClientClosing
    }
}

namespace SuperSocket.SocketBase.Config
{
    public class ServerConfig
    {
        public string Name { get; set; }
        public string Ip { get; set; }
        public int Port { get; set; }
        public SocketMode Mode { get; set; }
        public int MaxRequestLength { get; set; }
        public int ReceiveBufferSize { get; set; }
    }
}

namespace SuperWebSocket
{
    public class WebSocketServer
    {
        private WebSocketSharp.Server.WebSocketServer server;

        public event Action<WebSocketSession> NewSessionConnected;
        public event Action<WebSocketSession, string> NewMessageReceived;
        public event Action<WebSocketSession, byte[]> NewDataReceived;
        public event Action<WebSocketSession, CloseReason> SessionClosed;

        public bool Setup(ServerConfig config)
        {
            IPAddress address = config.Ip == "Any" ? IPAddress.Any : IPAddress.Parse(config.Ip);
            server = new WebSocketSharp.Server.WebSocketServer(address, config.Port);
            server.AddWebSocketService<WebSocketSession>("/", session => session.Server = this);
            return true;
        }

        public bool Start()
        {
            server.Start();
            return server.IsListening;
        }

        public void Stop() => server.Stop();

        internal void Opened(WebSocketSession session) => NewSessionConnected?.Invoke(session);

        internal void Received(WebSocketSession session, WebSocketSharp.MessageEventArgs e)
        {
            if (e.IsText)
                NewMessageReceived?.Invoke(session, e.Data);
            else if (e.IsBinary)
                NewDataReceived?.Invoke(session, e.RawData);
        }

        internal void Closed(WebSocketSession session, WebSocketSharp.CloseEventArgs e) =>
            SessionClosed?.Invoke(session, e.WasClean ? CloseReason.ClientClosing : CloseReason.Unknown);
    }

    public class WebSocketSession : WebSocketSharp.Server.WebSocketBehavior
    {
        internal WebSocketServer Server { get; set; }

        public string SessionID => ID;

        public new void Send(string message) => base.Send(message);

        public void Send(byte[] data, int offset, int length)
        {
            var part = new byte[length];
            Array.Copy(data, offset, part, 0, length);
            base.Send(part);
        }

        protected override void OnOpen() => Server.Opened(this);

        protected override void OnMessage(WebSocketSharp.MessageEventArgs e) => Server.Received(this, e);

        protected override void OnClose(WebSocketSharp.CloseEventArgs e) => Server.Closed(this, e);
    }
}
